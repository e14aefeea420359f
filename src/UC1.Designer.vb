Partial Class UC1
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UC1))
        Me.vsIndexTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.frmFilteringRules = New System.Windows.Forms.GroupBox()
        Me.C1SuperLabel6 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.optFilteringRuleSaveUsingMultipleFilters = New System.Windows.Forms.RadioButton()
        Me.cmdAdvancedFilters = New C1.Win.C1Input.C1Button()
        Me.txtSaveByFrom = New C1.Win.C1Input.C1TextBox()
        Me.txtSaveByBody = New C1.Win.C1Input.C1TextBox()
        Me.txtSaveBySubject = New C1.Win.C1Input.C1TextBox()
        Me.chkSaveByFrom = New System.Windows.Forms.CheckBox()
        Me.chkSaveByBody = New System.Windows.Forms.CheckBox()
        Me.chkSaveBySubject = New System.Windows.Forms.CheckBox()
        Me.optFilteringRuleSaveOnly = New System.Windows.Forms.RadioButton()
        Me.optFilteringRuleSaveAll = New System.Windows.Forms.RadioButton()
        Me.frmWhenToSave = New System.Windows.Forms.GroupBox()
        Me.chkAutomaticallyMonitor = New System.Windows.Forms.CheckBox()
        Me.chkEnableHotkey = New System.Windows.Forms.CheckBox()
        Me.lblHotkey = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cmdChooseHotkeys = New C1.Win.C1Input.C1Button()
        Me.cmdMultiFolders = New C1.Win.C1Input.C1Button()
        Me.cmdSingleFolder = New C1.Win.C1Input.C1Button()
        Me.lstFolderName = New C1.Win.C1List.C1List()
        Me.chkAutomatic = New System.Windows.Forms.CheckBox()
        Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.frmWhatToSaveAsPDF = New System.Windows.Forms.GroupBox()
        Me.C1Label1 = New C1.Win.C1Input.C1Label()
        Me.txtSaveFolder = New C1.Win.C1Input.C1TextBox()
        Me.cmdSaveFolder = New C1.Win.C1Input.C1Button()
        Me.chkPromptToSave = New System.Windows.Forms.CheckBox()
        Me.GroupBoxAttachments = New System.Windows.Forms.GroupBox()
        Me.C1Label2 = New C1.Win.C1Input.C1Label()
        Me.txtAttachmentsSaveFolder = New C1.Win.C1Input.C1TextBox()
        Me.cmdAttachmentsSaveFolder = New C1.Win.C1Input.C1Button()
        Me.lblIncludeEmailWithAttachments = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboIncludeEmailPosition = New C1.Win.C1List.C1Combo()
        Me.chkIncludeEmailWithAttachments = New System.Windows.Forms.CheckBox()
        Me.chkPromptToSaveAttachments = New System.Windows.Forms.CheckBox()
        Me.Label2 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtPrintAttachmentsFilter = New C1.Win.C1Input.C1TextBox()
        Me.chkSaveAttachmentsWanted = New System.Windows.Forms.CheckBox()
        Me.chkSaveAllAsOneWanted = New System.Windows.Forms.CheckBox()
        Me.chkSaveEmailWanted = New System.Windows.Forms.CheckBox()
        Me.frameSaveOptions = New System.Windows.Forms.GroupBox()
        Me.chkIncludeMailboxName = New System.Windows.Forms.CheckBox()
        Me.optPostProcessDelete = New System.Windows.Forms.RadioButton()
        Me.optPostProcessMarkAsUnread = New System.Windows.Forms.RadioButton()
        Me.optPostProcessMarkAsRead = New System.Windows.Forms.RadioButton()
        Me.Label1 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.chkPrintWanted = New System.Windows.Forms.CheckBox()
        Me.chkImitate = New System.Windows.Forms.CheckBox()
        Me.cmdRenameOptions = New C1.Win.C1Input.C1Button()
        Me.chkAutomaticRename = New System.Windows.Forms.CheckBox()
        Me.C1DockingTabPage4 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpPDFGenerationOptions = New System.Windows.Forms.GroupBox()
        Me.frmCategorizeEmails = New System.Windows.Forms.GroupBox()
        Me.cboPrintEmailStatus = New C1.Win.C1List.C1Combo()
        Me.C1SuperLabel3 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.C1SuperLabel4 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.C1SuperLabel5 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboAssignCategory = New C1.Win.C1List.C1Combo()
        Me.grpExecuteProgramOptions = New System.Windows.Forms.GroupBox()
        Me.optDOSCommand = New System.Windows.Forms.RadioButton()
        Me.optManualCommand = New System.Windows.Forms.RadioButton()
        Me.cmdBrowseForDOSCommand = New C1.Win.C1Input.C1Button()
        Me.txtDOSDestinationPath = New C1.Win.C1Input.C1TextBox()
        Me.cboDOSCommands = New C1.Win.C1List.C1Combo()
        Me.cmdExecuteBrowseForProgram = New C1.Win.C1Input.C1Button()
        Me.txtExecuteCommandLine = New C1.Win.C1Input.C1TextBox()
        Me.chkRemoveEmailHeader = New System.Windows.Forms.CheckBox()
        Me.optPaperSizeA4 = New System.Windows.Forms.RadioButton()
        Me.optPaperSizeLetter = New System.Windows.Forms.RadioButton()
        Me.chkPageNumbersWanted = New System.Windows.Forms.CheckBox()
        Me.chkExecute = New System.Windows.Forms.CheckBox()
        Me.chkAccountNameWanted = New System.Windows.Forms.CheckBox()
        Me.chkRawAttachmentsAlwaysWanted = New System.Windows.Forms.CheckBox()
        Me.C1SuperLabel2 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboPDFVersion = New C1.Win.C1List.C1Combo()
        Me.C1SuperLabel1 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboCompressionLevel = New C1.Win.C1List.C1Combo()
        Me.grpBatchMode = New System.Windows.Forms.GroupBox()
        Me.cmdProcessNow2 = New C1.Win.C1Input.C1Button()
        Me.lblSaveAlreadyReceivedEmails = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.C1DockingTabPage3 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpExceptions = New System.Windows.Forms.GroupBox()
        Me.chkIncludeFailedAttachments = New System.Windows.Forms.CheckBox()
        Me.chkExceptionsSuppressSuccessPromptsWanted = New System.Windows.Forms.CheckBox()
        Me.chkExceptionSuppressWarningsWanted = New System.Windows.Forms.CheckBox()
        Me.txtExceptionMoveFolder = New C1.Win.C1Input.C1TextBox()
        Me.cmdExceptionChooseFolder = New C1.Win.C1Input.C1Button()
        Me.chkExceptionMoveWanted = New System.Windows.Forms.CheckBox()
        Me.lblExceptionInstructions = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.vsIndexTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vsIndexTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        Me.frmFilteringRules.SuspendLayout()
        CType(Me.cmdAdvancedFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaveByFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaveByBody, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaveBySubject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmWhenToSave.SuspendLayout()
        CType(Me.cmdChooseHotkeys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdMultiFolders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSingleFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstFolderName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.frmWhatToSaveAsPDF.SuspendLayout()
        CType(Me.C1Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaveFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSaveFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxAttachments.SuspendLayout()
        CType(Me.C1Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAttachmentsSaveFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdAttachmentsSaveFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboIncludeEmailPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrintAttachmentsFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameSaveOptions.SuspendLayout()
        CType(Me.cmdRenameOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage4.SuspendLayout()
        Me.grpPDFGenerationOptions.SuspendLayout()
        Me.frmCategorizeEmails.SuspendLayout()
        CType(Me.cboPrintEmailStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAssignCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpExecuteProgramOptions.SuspendLayout()
        CType(Me.cmdBrowseForDOSCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDOSDestinationPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDOSCommands, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdExecuteBrowseForProgram, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtExecuteCommandLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPDFVersion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCompressionLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBatchMode.SuspendLayout()
        CType(Me.cmdProcessNow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage3.SuspendLayout()
        Me.grpExceptions.SuspendLayout()
        CType(Me.txtExceptionMoveFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdExceptionChooseFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'vsIndexTab1
        '
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage4)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage3)
        Me.vsIndexTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsIndexTab1.Location = New System.Drawing.Point(0, 0)
        Me.vsIndexTab1.Name = "vsIndexTab1"
        Me.vsIndexTab1.Size = New System.Drawing.Size(500, 400)
        Me.vsIndexTab1.TabIndex = 0
        Me.vsIndexTab1.TabsSpacing = 5
        Me.vsIndexTab1.TabStyle = CType(4, C1.Win.C1Command.TabStyleEnum)
        Me.vsIndexTab1.TabTextAlignment = System.Drawing.StringAlignment.Near
        Me.vsIndexTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        Me.vsIndexTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Controls.Add(Me.frmFilteringRules)
        Me.C1DockingTabPage1.Controls.Add(Me.frmWhenToSave)
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(498, 375)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Text = "&Email Settings"
        '
        'frmFilteringRules
        '
        Me.frmFilteringRules.Controls.Add(Me.C1SuperLabel6)
        Me.frmFilteringRules.Controls.Add(Me.optFilteringRuleSaveUsingMultipleFilters)
        Me.frmFilteringRules.Controls.Add(Me.cmdAdvancedFilters)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveByFrom)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveByBody)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveBySubject)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveByFrom)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveByBody)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveBySubject)
        Me.frmFilteringRules.Controls.Add(Me.optFilteringRuleSaveOnly)
        Me.frmFilteringRules.Controls.Add(Me.optFilteringRuleSaveAll)
        Me.frmFilteringRules.Location = New System.Drawing.Point(8, 200)
        Me.frmFilteringRules.Name = "frmFilteringRules"
        Me.frmFilteringRules.Size = New System.Drawing.Size(448, 154)
        Me.frmFilteringRules.TabIndex = 3
        Me.frmFilteringRules.TabStop = False
        Me.frmFilteringRules.Text = "Filtering Rules"
        '
        'C1SuperLabel6
        '
        Me.C1SuperLabel6.Location = New System.Drawing.Point(12, 126)
        Me.C1SuperLabel6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.C1SuperLabel6.Name = "C1SuperLabel6"
        Me.C1SuperLabel6.Size = New System.Drawing.Size(428, 18)
        Me.C1SuperLabel6.TabIndex = 39
        Me.C1SuperLabel6.TabStop = False
        Me.C1SuperLabel6.Text = "Note: Wildcard characters * and ? are accepted use quotes for exact match."
        Me.C1SuperLabel6.UseMnemonic = True
        '
        'optFilteringRuleSaveUsingMultipleFilters
        '
        Me.optFilteringRuleSaveUsingMultipleFilters.AutoSize = True
        Me.optFilteringRuleSaveUsingMultipleFilters.Location = New System.Drawing.Point(290, 10)
        Me.optFilteringRuleSaveUsingMultipleFilters.Name = "optFilteringRuleSaveUsingMultipleFilters"
        Me.optFilteringRuleSaveUsingMultipleFilters.Size = New System.Drawing.Size(143, 17)
        Me.optFilteringRuleSaveUsingMultipleFilters.TabIndex = 19
        Me.optFilteringRuleSaveUsingMultipleFilters.TabStop = True
        Me.optFilteringRuleSaveUsingMultipleFilters.Text = "Save using multiple filters"
        Me.optFilteringRuleSaveUsingMultipleFilters.UseVisualStyleBackColor = True
        Me.optFilteringRuleSaveUsingMultipleFilters.Visible = False
        '
        'cmdAdvancedFilters
        '
        Me.cmdAdvancedFilters.Location = New System.Drawing.Point(328, 30)
        Me.cmdAdvancedFilters.Name = "cmdAdvancedFilters"
        Me.cmdAdvancedFilters.Size = New System.Drawing.Size(106, 20)
        Me.cmdAdvancedFilters.TabIndex = 18
        Me.cmdAdvancedFilters.Text = "Advanced Filters..."
        Me.cmdAdvancedFilters.UseVisualStyleBackColor = True
        Me.cmdAdvancedFilters.Visible = False
        '
        'txtSaveByFrom
        '
        Me.txtSaveByFrom.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtSaveByFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveByFrom.Location = New System.Drawing.Point(156, 102)
        Me.txtSaveByFrom.Name = "txtSaveByFrom"
        Me.txtSaveByFrom.Size = New System.Drawing.Size(284, 18)
        Me.txtSaveByFrom.TabIndex = 5
        Me.txtSaveByFrom.Tag = Nothing
        Me.txtSaveByFrom.TextDetached = True
        '
        'txtSaveByBody
        '
        Me.txtSaveByBody.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtSaveByBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveByBody.Location = New System.Drawing.Point(156, 80)
        Me.txtSaveByBody.Name = "txtSaveByBody"
        Me.txtSaveByBody.Size = New System.Drawing.Size(284, 18)
        Me.txtSaveByBody.TabIndex = 3
        Me.txtSaveByBody.Tag = Nothing
        Me.txtSaveByBody.TextDetached = True
        '
        'txtSaveBySubject
        '
        Me.txtSaveBySubject.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtSaveBySubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveBySubject.Location = New System.Drawing.Point(156, 58)
        Me.txtSaveBySubject.Name = "txtSaveBySubject"
        Me.txtSaveBySubject.Size = New System.Drawing.Size(284, 18)
        Me.txtSaveBySubject.TabIndex = 1
        Me.txtSaveBySubject.Tag = Nothing
        Me.txtSaveBySubject.TextDetached = True
        '
        'chkSaveByFrom
        '
        Me.chkSaveByFrom.AutoSize = True
        Me.chkSaveByFrom.ForeColor = System.Drawing.Color.Black
        Me.chkSaveByFrom.Location = New System.Drawing.Point(35, 102)
        Me.chkSaveByFrom.Name = "chkSaveByFrom"
        Me.chkSaveByFrom.Size = New System.Drawing.Size(115, 17)
        Me.chkSaveByFrom.TabIndex = 4
        Me.chkSaveByFrom.Text = "If ""From"" Contains:"
        Me.chkSaveByFrom.UseVisualStyleBackColor = True
        '
        'chkSaveByBody
        '
        Me.chkSaveByBody.AutoSize = True
        Me.chkSaveByBody.ForeColor = System.Drawing.Color.Black
        Me.chkSaveByBody.Location = New System.Drawing.Point(35, 80)
        Me.chkSaveByBody.Name = "chkSaveByBody"
        Me.chkSaveByBody.Size = New System.Drawing.Size(106, 17)
        Me.chkSaveByBody.TabIndex = 2
        Me.chkSaveByBody.Text = "If Body Contains:"
        Me.chkSaveByBody.UseVisualStyleBackColor = True
        '
        'chkSaveBySubject
        '
        Me.chkSaveBySubject.AutoSize = True
        Me.chkSaveBySubject.ForeColor = System.Drawing.Color.Black
        Me.chkSaveBySubject.Location = New System.Drawing.Point(35, 58)
        Me.chkSaveBySubject.Name = "chkSaveBySubject"
        Me.chkSaveBySubject.Size = New System.Drawing.Size(118, 17)
        Me.chkSaveBySubject.TabIndex = 0
        Me.chkSaveBySubject.Text = "If Subject Contains:"
        Me.chkSaveBySubject.UseVisualStyleBackColor = True
        '
        'optFilteringRuleSaveOnly
        '
        Me.optFilteringRuleSaveOnly.AutoSize = True
        Me.optFilteringRuleSaveOnly.ForeColor = System.Drawing.Color.Black
        Me.optFilteringRuleSaveOnly.Location = New System.Drawing.Point(24, 36)
        Me.optFilteringRuleSaveOnly.Name = "optFilteringRuleSaveOnly"
        Me.optFilteringRuleSaveOnly.Size = New System.Drawing.Size(167, 17)
        Me.optFilteringRuleSaveOnly.TabIndex = 1
        Me.optFilteringRuleSaveOnly.TabStop = True
        Me.optFilteringRuleSaveOnly.Text = "Save only those which match:"
        Me.optFilteringRuleSaveOnly.UseVisualStyleBackColor = True
        '
        'optFilteringRuleSaveAll
        '
        Me.optFilteringRuleSaveAll.AutoSize = True
        Me.optFilteringRuleSaveAll.ForeColor = System.Drawing.Color.Black
        Me.optFilteringRuleSaveAll.Location = New System.Drawing.Point(24, 16)
        Me.optFilteringRuleSaveAll.Name = "optFilteringRuleSaveAll"
        Me.optFilteringRuleSaveAll.Size = New System.Drawing.Size(95, 17)
        Me.optFilteringRuleSaveAll.TabIndex = 0
        Me.optFilteringRuleSaveAll.TabStop = True
        Me.optFilteringRuleSaveAll.Text = "Save all emails"
        Me.optFilteringRuleSaveAll.UseVisualStyleBackColor = True
        '
        'frmWhenToSave
        '
        Me.frmWhenToSave.Controls.Add(Me.chkAutomaticallyMonitor)
        Me.frmWhenToSave.Controls.Add(Me.chkEnableHotkey)
        Me.frmWhenToSave.Controls.Add(Me.lblHotkey)
        Me.frmWhenToSave.Controls.Add(Me.cmdChooseHotkeys)
        Me.frmWhenToSave.Controls.Add(Me.cmdMultiFolders)
        Me.frmWhenToSave.Controls.Add(Me.cmdSingleFolder)
        Me.frmWhenToSave.Controls.Add(Me.lstFolderName)
        Me.frmWhenToSave.Controls.Add(Me.chkAutomatic)
        Me.frmWhenToSave.Location = New System.Drawing.Point(8, 5)
        Me.frmWhenToSave.Name = "frmWhenToSave"
        Me.frmWhenToSave.Size = New System.Drawing.Size(448, 190)
        Me.frmWhenToSave.TabIndex = 2
        Me.frmWhenToSave.TabStop = False
        Me.frmWhenToSave.Text = "When to Save the Emails As PDF"
        '
        'chkAutomaticallyMonitor
        '
        Me.chkAutomaticallyMonitor.AutoSize = True
        Me.chkAutomaticallyMonitor.ForeColor = System.Drawing.Color.Black
        Me.chkAutomaticallyMonitor.Location = New System.Drawing.Point(6, 163)
        Me.chkAutomaticallyMonitor.Name = "chkAutomaticallyMonitor"
        Me.chkAutomaticallyMonitor.Size = New System.Drawing.Size(214, 17)
        Me.chkAutomaticallyMonitor.TabIndex = 12
        Me.chkAutomaticallyMonitor.Text = "Automatically monitor all child subfolders"
        Me.chkAutomaticallyMonitor.UseVisualStyleBackColor = True
        Me.chkAutomaticallyMonitor.Visible = False
        '
        'chkEnableHotkey
        '
        Me.chkEnableHotkey.AutoSize = True
        Me.chkEnableHotkey.Location = New System.Drawing.Point(377, 108)
        Me.chkEnableHotkey.Name = "chkEnableHotkey"
        Me.chkEnableHotkey.Size = New System.Drawing.Size(59, 17)
        Me.chkEnableHotkey.TabIndex = 11
        Me.chkEnableHotkey.Text = "Enable"
        Me.chkEnableHotkey.UseVisualStyleBackColor = True
        Me.chkEnableHotkey.Visible = False
        '
        'lblHotkey
        '
        Me.lblHotkey.Location = New System.Drawing.Point(366, 97)
        Me.lblHotkey.Name = "lblHotkey"
        Me.lblHotkey.Size = New System.Drawing.Size(74, 21)
        Me.lblHotkey.TabIndex = 10
        Me.lblHotkey.Text = "Ctrl+Shft+Alt+F7"
        Me.lblHotkey.UseMnemonic = True
        Me.lblHotkey.Visible = False
        '
        'cmdChooseHotkeys
        '
        Me.cmdChooseHotkeys.Location = New System.Drawing.Point(317, 96)
        Me.cmdChooseHotkeys.Name = "cmdChooseHotkeys"
        Me.cmdChooseHotkeys.Size = New System.Drawing.Size(56, 20)
        Me.cmdChooseHotkeys.TabIndex = 2
        Me.cmdChooseHotkeys.Text = "Hotkey"
        Me.cmdChooseHotkeys.UseVisualStyleBackColor = True
        Me.cmdChooseHotkeys.Visible = False
        '
        'cmdMultiFolders
        '
        Me.cmdMultiFolders.Location = New System.Drawing.Point(316, 68)
        Me.cmdMultiFolders.Name = "cmdMultiFolders"
        Me.cmdMultiFolders.Size = New System.Drawing.Size(129, 22)
        Me.cmdMultiFolders.TabIndex = 1
        Me.cmdMultiFolders.Text = "Choose Multi Folder..."
        Me.cmdMultiFolders.UseVisualStyleBackColor = True
        Me.cmdMultiFolders.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdSingleFolder
        '
        Me.cmdSingleFolder.Location = New System.Drawing.Point(316, 40)
        Me.cmdSingleFolder.Name = "cmdSingleFolder"
        Me.cmdSingleFolder.Size = New System.Drawing.Size(129, 22)
        Me.cmdSingleFolder.TabIndex = 0
        Me.cmdSingleFolder.Text = "Choose Folder..."
        Me.cmdSingleFolder.UseVisualStyleBackColor = True
        Me.cmdSingleFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'lstFolderName
        '
        Me.lstFolderName.Caption = "Outlook Folders"
        Me.lstFolderName.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.lstFolderName.DeadAreaBackColor = System.Drawing.SystemColors.ControlDark
        Me.lstFolderName.Images.Add(CType(resources.GetObject("lstFolderName.Images"), System.Drawing.Image))
        Me.lstFolderName.Location = New System.Drawing.Point(4, 39)
        Me.lstFolderName.MatchEntryTimeout = CType(2000, Long)
        Me.lstFolderName.Name = "lstFolderName"
        Me.lstFolderName.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.lstFolderName.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.lstFolderName.PreviewInfo.ZoomFactor = 75.0R
        Me.lstFolderName.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.lstFolderName.Size = New System.Drawing.Size(309, 118)
        Me.lstFolderName.TabIndex = 4
        Me.lstFolderName.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.lstFolderName.PropBag = resources.GetString("lstFolderName.PropBag")
        '
        'chkAutomatic
        '
        Me.chkAutomatic.AutoSize = True
        Me.chkAutomatic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutomatic.ForeColor = System.Drawing.Color.Black
        Me.chkAutomatic.Location = New System.Drawing.Point(13, 18)
        Me.chkAutomatic.Name = "chkAutomatic"
        Me.chkAutomatic.Size = New System.Drawing.Size(86, 17)
        Me.chkAutomatic.TabIndex = 0
        Me.chkAutomatic.Text = "Automatic:"
        Me.chkAutomatic.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Controls.Add(Me.frmWhatToSaveAsPDF)
        Me.C1DockingTabPage2.Controls.Add(Me.frameSaveOptions)
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(498, 375)
        Me.C1DockingTabPage2.TabIndex = 1
        Me.C1DockingTabPage2.Text = "PDF &File Settings"
        '
        'frmWhatToSaveAsPDF
        '
        Me.frmWhatToSaveAsPDF.Controls.Add(Me.C1Label1)
        Me.frmWhatToSaveAsPDF.Controls.Add(Me.txtSaveFolder)
        Me.frmWhatToSaveAsPDF.Controls.Add(Me.cmdSaveFolder)
        Me.frmWhatToSaveAsPDF.Controls.Add(Me.chkPromptToSave)
        Me.frmWhatToSaveAsPDF.Controls.Add(Me.GroupBoxAttachments)
        Me.frmWhatToSaveAsPDF.Controls.Add(Me.chkSaveAllAsOneWanted)
        Me.frmWhatToSaveAsPDF.Controls.Add(Me.chkSaveEmailWanted)
        Me.frmWhatToSaveAsPDF.Location = New System.Drawing.Point(7, 3)
        Me.frmWhatToSaveAsPDF.Name = "frmWhatToSaveAsPDF"
        Me.frmWhatToSaveAsPDF.Size = New System.Drawing.Size(468, 255)
        Me.frmWhatToSaveAsPDF.TabIndex = 7
        Me.frmWhatToSaveAsPDF.TabStop = False
        Me.frmWhatToSaveAsPDF.Text = "Save As PDF"
        '
        'C1Label1
        '
        Me.C1Label1.AutoSize = True
        Me.C1Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.C1Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.C1Label1.ForeColor = System.Drawing.Color.Black
        Me.C1Label1.Location = New System.Drawing.Point(6, 20)
        Me.C1Label1.Name = "C1Label1"
        Me.C1Label1.Size = New System.Drawing.Size(85, 13)
        Me.C1Label1.TabIndex = 22
        Me.C1Label1.Tag = Nothing
        Me.C1Label1.Text = "PDF Folder Path"
        Me.C1Label1.TextDetached = True
        Me.C1Label1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'txtSaveFolder
        '
        Me.txtSaveFolder.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtSaveFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveFolder.Location = New System.Drawing.Point(6, 38)
        Me.txtSaveFolder.Name = "txtSaveFolder"
        Me.txtSaveFolder.Size = New System.Drawing.Size(390, 18)
        Me.txtSaveFolder.TabIndex = 21
        Me.txtSaveFolder.Tag = Nothing
        Me.txtSaveFolder.TextDetached = True
        '
        'cmdSaveFolder
        '
        Me.cmdSaveFolder.Location = New System.Drawing.Point(399, 35)
        Me.cmdSaveFolder.Name = "cmdSaveFolder"
        Me.cmdSaveFolder.Size = New System.Drawing.Size(63, 22)
        Me.cmdSaveFolder.TabIndex = 20
        Me.cmdSaveFolder.Text = "&Browse..."
        Me.cmdSaveFolder.UseVisualStyleBackColor = True
        '
        'chkPromptToSave
        '
        Me.chkPromptToSave.AutoSize = True
        Me.chkPromptToSave.ForeColor = System.Drawing.Color.Black
        Me.chkPromptToSave.Location = New System.Drawing.Point(6, 98)
        Me.chkPromptToSave.Name = "chkPromptToSave"
        Me.chkPromptToSave.Size = New System.Drawing.Size(247, 17)
        Me.chkPromptToSave.TabIndex = 19
        Me.chkPromptToSave.Text = "Prompt for save location when saving manually"
        Me.chkPromptToSave.UseVisualStyleBackColor = True
        '
        'GroupBoxAttachments
        '
        Me.GroupBoxAttachments.Controls.Add(Me.C1Label2)
        Me.GroupBoxAttachments.Controls.Add(Me.txtAttachmentsSaveFolder)
        Me.GroupBoxAttachments.Controls.Add(Me.cmdAttachmentsSaveFolder)
        Me.GroupBoxAttachments.Controls.Add(Me.lblIncludeEmailWithAttachments)
        Me.GroupBoxAttachments.Controls.Add(Me.cboIncludeEmailPosition)
        Me.GroupBoxAttachments.Controls.Add(Me.chkIncludeEmailWithAttachments)
        Me.GroupBoxAttachments.Controls.Add(Me.chkPromptToSaveAttachments)
        Me.GroupBoxAttachments.Controls.Add(Me.Label2)
        Me.GroupBoxAttachments.Controls.Add(Me.txtPrintAttachmentsFilter)
        Me.GroupBoxAttachments.Controls.Add(Me.chkSaveAttachmentsWanted)
        Me.GroupBoxAttachments.Location = New System.Drawing.Point(4, 114)
        Me.GroupBoxAttachments.Name = "GroupBoxAttachments"
        Me.GroupBoxAttachments.Size = New System.Drawing.Size(458, 136)
        Me.GroupBoxAttachments.TabIndex = 5
        Me.GroupBoxAttachments.TabStop = False
        Me.GroupBoxAttachments.Text = "Attachments PDF's"
        '
        'C1Label2
        '
        Me.C1Label2.AutoSize = True
        Me.C1Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.C1Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.C1Label2.ForeColor = System.Drawing.Color.Black
        Me.C1Label2.Location = New System.Drawing.Point(6, 20)
        Me.C1Label2.Name = "C1Label2"
        Me.C1Label2.Size = New System.Drawing.Size(147, 13)
        Me.C1Label2.TabIndex = 28
        Me.C1Label2.Tag = Nothing
        Me.C1Label2.Text = "PDF Attachments Folder Path"
        Me.C1Label2.TextDetached = True
        Me.C1Label2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'txtAttachmentsSaveFolder
        '
        Me.txtAttachmentsSaveFolder.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtAttachmentsSaveFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAttachmentsSaveFolder.Location = New System.Drawing.Point(6, 37)
        Me.txtAttachmentsSaveFolder.Name = "txtAttachmentsSaveFolder"
        Me.txtAttachmentsSaveFolder.Size = New System.Drawing.Size(381, 18)
        Me.txtAttachmentsSaveFolder.TabIndex = 27
        Me.txtAttachmentsSaveFolder.Tag = Nothing
        Me.txtAttachmentsSaveFolder.TextDetached = True
        '
        'cmdAttachmentsSaveFolder
        '
        Me.cmdAttachmentsSaveFolder.Location = New System.Drawing.Point(389, 34)
        Me.cmdAttachmentsSaveFolder.Name = "cmdAttachmentsSaveFolder"
        Me.cmdAttachmentsSaveFolder.Size = New System.Drawing.Size(63, 22)
        Me.cmdAttachmentsSaveFolder.TabIndex = 26
        Me.cmdAttachmentsSaveFolder.Text = "Br&owse..."
        Me.cmdAttachmentsSaveFolder.UseVisualStyleBackColor = True
        '
        'lblIncludeEmailWithAttachments
        '
        Me.lblIncludeEmailWithAttachments.ForeColor = System.Drawing.Color.Black
        Me.lblIncludeEmailWithAttachments.Location = New System.Drawing.Point(294, 75)
        Me.lblIncludeEmailWithAttachments.Name = "lblIncludeEmailWithAttachments"
        Me.lblIncludeEmailWithAttachments.Size = New System.Drawing.Size(82, 17)
        Me.lblIncludeEmailWithAttachments.TabIndex = 25
        Me.lblIncludeEmailWithAttachments.Text = " the attachment"
        Me.lblIncludeEmailWithAttachments.UseMnemonic = True
        '
        'cboIncludeEmailPosition
        '
        Me.cboIncludeEmailPosition.AutoSelect = True
        Me.cboIncludeEmailPosition.Caption = ""
        Me.cboIncludeEmailPosition.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboIncludeEmailPosition.ColumnHeaders = False
        Me.cboIncludeEmailPosition.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboIncludeEmailPosition.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboIncludeEmailPosition.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboIncludeEmailPosition.Images.Add(CType(resources.GetObject("cboIncludeEmailPosition.Images"), System.Drawing.Image))
        Me.cboIncludeEmailPosition.LimitToList = True
        Me.cboIncludeEmailPosition.Location = New System.Drawing.Point(215, 73)
        Me.cboIncludeEmailPosition.MatchEntryTimeout = CType(2000, Long)
        Me.cboIncludeEmailPosition.MaxDropDownItems = CType(5, Short)
        Me.cboIncludeEmailPosition.MaxLength = 32767
        Me.cboIncludeEmailPosition.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboIncludeEmailPosition.Name = "cboIncludeEmailPosition"
        Me.cboIncludeEmailPosition.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboIncludeEmailPosition.Size = New System.Drawing.Size(73, 21)
        Me.cboIncludeEmailPosition.TabIndex = 24
        Me.cboIncludeEmailPosition.Text = "before"
        Me.cboIncludeEmailPosition.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboIncludeEmailPosition.PropBag = resources.GetString("cboIncludeEmailPosition.PropBag")
        '
        'chkIncludeEmailWithAttachments
        '
        Me.chkIncludeEmailWithAttachments.AutoSize = True
        Me.chkIncludeEmailWithAttachments.Location = New System.Drawing.Point(37, 75)
        Me.chkIncludeEmailWithAttachments.Name = "chkIncludeEmailWithAttachments"
        Me.chkIncludeEmailWithAttachments.Size = New System.Drawing.Size(175, 17)
        Me.chkIncludeEmailWithAttachments.TabIndex = 23
        Me.chkIncludeEmailWithAttachments.Text = "Also include a copy of the email"
        Me.chkIncludeEmailWithAttachments.UseVisualStyleBackColor = True
        '
        'chkPromptToSaveAttachments
        '
        Me.chkPromptToSaveAttachments.AutoSize = True
        Me.chkPromptToSaveAttachments.ForeColor = System.Drawing.Color.Black
        Me.chkPromptToSaveAttachments.Location = New System.Drawing.Point(17, 96)
        Me.chkPromptToSaveAttachments.Name = "chkPromptToSaveAttachments"
        Me.chkPromptToSaveAttachments.Size = New System.Drawing.Size(308, 17)
        Me.chkPromptToSaveAttachments.TabIndex = 22
        Me.chkPromptToSaveAttachments.Text = "Prompt for save location when saving attachments manually"
        Me.chkPromptToSaveAttachments.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(238, 19)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Attachment Filter Use a "";"" to separate your items"
        Me.Label2.UseMnemonic = True
        Me.Label2.Visible = False
        '
        'txtPrintAttachmentsFilter
        '
        Me.txtPrintAttachmentsFilter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtPrintAttachmentsFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrintAttachmentsFilter.Location = New System.Drawing.Point(261, 114)
        Me.txtPrintAttachmentsFilter.Name = "txtPrintAttachmentsFilter"
        Me.txtPrintAttachmentsFilter.Size = New System.Drawing.Size(193, 18)
        Me.txtPrintAttachmentsFilter.TabIndex = 17
        Me.txtPrintAttachmentsFilter.Tag = Nothing
        Me.txtPrintAttachmentsFilter.TextDetached = True
        Me.txtPrintAttachmentsFilter.Visible = False
        '
        'chkSaveAttachmentsWanted
        '
        Me.chkSaveAttachmentsWanted.AutoSize = True
        Me.chkSaveAttachmentsWanted.Location = New System.Drawing.Point(17, 60)
        Me.chkSaveAttachmentsWanted.Name = "chkSaveAttachmentsWanted"
        Me.chkSaveAttachmentsWanted.Size = New System.Drawing.Size(207, 17)
        Me.chkSaveAttachmentsWanted.TabIndex = 16
        Me.chkSaveAttachmentsWanted.Text = "Save attachments into their own PDFs"
        Me.chkSaveAttachmentsWanted.UseVisualStyleBackColor = True
        '
        'chkSaveAllAsOneWanted
        '
        Me.chkSaveAllAsOneWanted.AutoSize = True
        Me.chkSaveAllAsOneWanted.Location = New System.Drawing.Point(6, 62)
        Me.chkSaveAllAsOneWanted.Name = "chkSaveAllAsOneWanted"
        Me.chkSaveAllAsOneWanted.Size = New System.Drawing.Size(307, 17)
        Me.chkSaveAllAsOneWanted.TabIndex = 4
        Me.chkSaveAllAsOneWanted.Text = "Save emails and attachments into PDFs, one PDF per email"
        Me.chkSaveAllAsOneWanted.UseVisualStyleBackColor = True
        '
        'chkSaveEmailWanted
        '
        Me.chkSaveEmailWanted.AutoSize = True
        Me.chkSaveEmailWanted.Location = New System.Drawing.Point(6, 80)
        Me.chkSaveEmailWanted.Name = "chkSaveEmailWanted"
        Me.chkSaveEmailWanted.Size = New System.Drawing.Size(176, 17)
        Me.chkSaveEmailWanted.TabIndex = 0
        Me.chkSaveEmailWanted.Text = "Save the email into its own PDF"
        Me.chkSaveEmailWanted.UseVisualStyleBackColor = True
        '
        'frameSaveOptions
        '
        Me.frameSaveOptions.Controls.Add(Me.chkIncludeMailboxName)
        Me.frameSaveOptions.Controls.Add(Me.optPostProcessDelete)
        Me.frameSaveOptions.Controls.Add(Me.optPostProcessMarkAsUnread)
        Me.frameSaveOptions.Controls.Add(Me.optPostProcessMarkAsRead)
        Me.frameSaveOptions.Controls.Add(Me.Label1)
        Me.frameSaveOptions.Controls.Add(Me.chkPrintWanted)
        Me.frameSaveOptions.Controls.Add(Me.chkImitate)
        Me.frameSaveOptions.Controls.Add(Me.cmdRenameOptions)
        Me.frameSaveOptions.Controls.Add(Me.chkAutomaticRename)
        Me.frameSaveOptions.ForeColor = System.Drawing.Color.Black
        Me.frameSaveOptions.Location = New System.Drawing.Point(13, 260)
        Me.frameSaveOptions.Name = "frameSaveOptions"
        Me.frameSaveOptions.Size = New System.Drawing.Size(448, 108)
        Me.frameSaveOptions.TabIndex = 5
        Me.frameSaveOptions.TabStop = False
        Me.frameSaveOptions.Text = "Save Options"
        '
        'chkIncludeMailboxName
        '
        Me.chkIncludeMailboxName.AutoSize = True
        Me.chkIncludeMailboxName.ForeColor = System.Drawing.Color.Black
        Me.chkIncludeMailboxName.Location = New System.Drawing.Point(36, 54)
        Me.chkIncludeMailboxName.Name = "chkIncludeMailboxName"
        Me.chkIncludeMailboxName.Size = New System.Drawing.Size(228, 17)
        Me.chkIncludeMailboxName.TabIndex = 17
        Me.chkIncludeMailboxName.Text = "Include the mailbox name in the folder path"
        Me.chkIncludeMailboxName.UseVisualStyleBackColor = True
        '
        'optPostProcessDelete
        '
        Me.optPostProcessDelete.AutoSize = True
        Me.optPostProcessDelete.ForeColor = System.Drawing.Color.Black
        Me.optPostProcessDelete.Location = New System.Drawing.Point(359, 86)
        Me.optPostProcessDelete.Name = "optPostProcessDelete"
        Me.optPostProcessDelete.Size = New System.Drawing.Size(83, 17)
        Me.optPostProcessDelete.TabIndex = 16
        Me.optPostProcessDelete.TabStop = True
        Me.optPostProcessDelete.Text = "Delete email"
        Me.optPostProcessDelete.UseVisualStyleBackColor = True
        '
        'optPostProcessMarkAsUnread
        '
        Me.optPostProcessMarkAsUnread.AutoSize = True
        Me.optPostProcessMarkAsUnread.ForeColor = System.Drawing.Color.Black
        Me.optPostProcessMarkAsUnread.Location = New System.Drawing.Point(226, 86)
        Me.optPostProcessMarkAsUnread.Name = "optPostProcessMarkAsUnread"
        Me.optPostProcessMarkAsUnread.Size = New System.Drawing.Size(127, 17)
        Me.optPostProcessMarkAsUnread.TabIndex = 15
        Me.optPostProcessMarkAsUnread.TabStop = True
        Me.optPostProcessMarkAsUnread.Text = "Keep email as unread"
        Me.optPostProcessMarkAsUnread.UseVisualStyleBackColor = True
        '
        'optPostProcessMarkAsRead
        '
        Me.optPostProcessMarkAsRead.AutoSize = True
        Me.optPostProcessMarkAsRead.ForeColor = System.Drawing.Color.Black
        Me.optPostProcessMarkAsRead.Location = New System.Drawing.Point(103, 86)
        Me.optPostProcessMarkAsRead.Name = "optPostProcessMarkAsRead"
        Me.optPostProcessMarkAsRead.Size = New System.Drawing.Size(114, 17)
        Me.optPostProcessMarkAsRead.TabIndex = 13
        Me.optPostProcessMarkAsRead.TabStop = True
        Me.optPostProcessMarkAsRead.Text = "Mark email as read"
        Me.optPostProcessMarkAsRead.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(2, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "After processing:"
        Me.Label1.UseMnemonic = True
        '
        'chkPrintWanted
        '
        Me.chkPrintWanted.AutoSize = True
        Me.chkPrintWanted.ForeColor = System.Drawing.Color.Black
        Me.chkPrintWanted.Location = New System.Drawing.Point(6, 70)
        Me.chkPrintWanted.Name = "chkPrintWanted"
        Me.chkPrintWanted.Size = New System.Drawing.Size(220, 17)
        Me.chkPrintWanted.TabIndex = 12
        Me.chkPrintWanted.Text = "Print the PDF after it has been processed"
        Me.chkPrintWanted.UseVisualStyleBackColor = True
        '
        'chkImitate
        '
        Me.chkImitate.AutoSize = True
        Me.chkImitate.ForeColor = System.Drawing.Color.Black
        Me.chkImitate.Location = New System.Drawing.Point(6, 36)
        Me.chkImitate.Name = "chkImitate"
        Me.chkImitate.Size = New System.Drawing.Size(166, 17)
        Me.chkImitate.TabIndex = 2
        Me.chkImitate.Text = "Mimic Outlook folder structure"
        Me.chkImitate.UseVisualStyleBackColor = True
        '
        'cmdRenameOptions
        '
        Me.cmdRenameOptions.Location = New System.Drawing.Point(304, 14)
        Me.cmdRenameOptions.Name = "cmdRenameOptions"
        Me.cmdRenameOptions.Size = New System.Drawing.Size(140, 22)
        Me.cmdRenameOptions.TabIndex = 1
        Me.cmdRenameOptions.Text = "&Rename Options..."
        Me.cmdRenameOptions.UseVisualStyleBackColor = True
        '
        'chkAutomaticRename
        '
        Me.chkAutomaticRename.AutoSize = True
        Me.chkAutomaticRename.ForeColor = System.Drawing.Color.Black
        Me.chkAutomaticRename.Location = New System.Drawing.Point(6, 16)
        Me.chkAutomaticRename.Name = "chkAutomaticRename"
        Me.chkAutomaticRename.Size = New System.Drawing.Size(234, 17)
        Me.chkAutomaticRename.TabIndex = 0
        Me.chkAutomaticRename.Text = "Automatically rename the PDF when saving:"
        Me.chkAutomaticRename.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage4
        '
        Me.C1DockingTabPage4.Controls.Add(Me.grpPDFGenerationOptions)
        Me.C1DockingTabPage4.Controls.Add(Me.grpBatchMode)
        Me.C1DockingTabPage4.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage4.Name = "C1DockingTabPage4"
        Me.C1DockingTabPage4.Size = New System.Drawing.Size(498, 375)
        Me.C1DockingTabPage4.TabIndex = 3
        Me.C1DockingTabPage4.Text = "&Settings and Utilities"
        '
        'grpPDFGenerationOptions
        '
        Me.grpPDFGenerationOptions.Controls.Add(Me.frmCategorizeEmails)
        Me.grpPDFGenerationOptions.Controls.Add(Me.grpExecuteProgramOptions)
        Me.grpPDFGenerationOptions.Controls.Add(Me.chkRemoveEmailHeader)
        Me.grpPDFGenerationOptions.Controls.Add(Me.optPaperSizeA4)
        Me.grpPDFGenerationOptions.Controls.Add(Me.optPaperSizeLetter)
        Me.grpPDFGenerationOptions.Controls.Add(Me.chkPageNumbersWanted)
        Me.grpPDFGenerationOptions.Controls.Add(Me.chkExecute)
        Me.grpPDFGenerationOptions.Controls.Add(Me.chkAccountNameWanted)
        Me.grpPDFGenerationOptions.Controls.Add(Me.chkRawAttachmentsAlwaysWanted)
        Me.grpPDFGenerationOptions.Controls.Add(Me.C1SuperLabel2)
        Me.grpPDFGenerationOptions.Controls.Add(Me.cboPDFVersion)
        Me.grpPDFGenerationOptions.Controls.Add(Me.C1SuperLabel1)
        Me.grpPDFGenerationOptions.Controls.Add(Me.cboCompressionLevel)
        Me.grpPDFGenerationOptions.Location = New System.Drawing.Point(7, 5)
        Me.grpPDFGenerationOptions.Name = "grpPDFGenerationOptions"
        Me.grpPDFGenerationOptions.Size = New System.Drawing.Size(454, 281)
        Me.grpPDFGenerationOptions.TabIndex = 3
        Me.grpPDFGenerationOptions.TabStop = False
        Me.grpPDFGenerationOptions.Text = "PDF Generation Options (Advanced)"
        '
        'frmCategorizeEmails
        '
        Me.frmCategorizeEmails.Controls.Add(Me.cboPrintEmailStatus)
        Me.frmCategorizeEmails.Controls.Add(Me.C1SuperLabel3)
        Me.frmCategorizeEmails.Controls.Add(Me.C1SuperLabel4)
        Me.frmCategorizeEmails.Controls.Add(Me.C1SuperLabel5)
        Me.frmCategorizeEmails.Controls.Add(Me.cboAssignCategory)
        Me.frmCategorizeEmails.Location = New System.Drawing.Point(3, 236)
        Me.frmCategorizeEmails.Name = "frmCategorizeEmails"
        Me.frmCategorizeEmails.Size = New System.Drawing.Size(448, 40)
        Me.frmCategorizeEmails.TabIndex = 30
        Me.frmCategorizeEmails.TabStop = False
        Me.frmCategorizeEmails.Text = "Assign Category"
        '
        'cboPrintEmailStatus
        '
        Me.cboPrintEmailStatus.AutoSelect = True
        Me.cboPrintEmailStatus.Caption = ""
        Me.cboPrintEmailStatus.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboPrintEmailStatus.ColumnHeaders = False
        Me.cboPrintEmailStatus.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboPrintEmailStatus.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboPrintEmailStatus.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboPrintEmailStatus.ExtendRightColumn = True
        Me.cboPrintEmailStatus.Images.Add(CType(resources.GetObject("cboPrintEmailStatus.Images"), System.Drawing.Image))
        Me.cboPrintEmailStatus.LimitToList = True
        Me.cboPrintEmailStatus.Location = New System.Drawing.Point(287, 13)
        Me.cboPrintEmailStatus.MatchEntryTimeout = CType(2000, Long)
        Me.cboPrintEmailStatus.MaxDropDownItems = CType(5, Short)
        Me.cboPrintEmailStatus.MaxLength = 32767
        Me.cboPrintEmailStatus.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboPrintEmailStatus.Name = "cboPrintEmailStatus"
        Me.cboPrintEmailStatus.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboPrintEmailStatus.Size = New System.Drawing.Size(100, 21)
        Me.cboPrintEmailStatus.TabIndex = 12
        Me.cboPrintEmailStatus.Text = "C1Combo1"
        Me.cboPrintEmailStatus.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboPrintEmailStatus.PropBag = resources.GetString("cboPrintEmailStatus.PropBag")
        '
        'C1SuperLabel3
        '
        Me.C1SuperLabel3.AutoSize = True
        Me.C1SuperLabel3.Location = New System.Drawing.Point(388, 13)
        Me.C1SuperLabel3.Name = "C1SuperLabel3"
        Me.C1SuperLabel3.Size = New System.Drawing.Size(54, 19)
        Me.C1SuperLabel3.TabIndex = 11
        Me.C1SuperLabel3.Text = "converted"
        Me.C1SuperLabel3.UseMnemonic = True
        '
        'C1SuperLabel4
        '
        Me.C1SuperLabel4.AutoSize = True
        Me.C1SuperLabel4.Location = New System.Drawing.Point(3, 13)
        Me.C1SuperLabel4.Name = "C1SuperLabel4"
        Me.C1SuperLabel4.Size = New System.Drawing.Size(117, 19)
        Me.C1SuperLabel4.TabIndex = 4
        Me.C1SuperLabel4.Text = "Give the email category"
        Me.C1SuperLabel4.UseMnemonic = True
        '
        'C1SuperLabel5
        '
        Me.C1SuperLabel5.AutoSize = True
        Me.C1SuperLabel5.Location = New System.Drawing.Point(249, 13)
        Me.C1SuperLabel5.Name = "C1SuperLabel5"
        Me.C1SuperLabel5.Size = New System.Drawing.Size(32, 19)
        Me.C1SuperLabel5.TabIndex = 5
        Me.C1SuperLabel5.Text = "when"
        Me.C1SuperLabel5.UseMnemonic = True
        '
        'cboAssignCategory
        '
        Me.cboAssignCategory.AutoSelect = True
        Me.cboAssignCategory.Caption = ""
        Me.cboAssignCategory.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboAssignCategory.ColumnHeaders = False
        Me.cboAssignCategory.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboAssignCategory.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboAssignCategory.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboAssignCategory.ExtendRightColumn = True
        Me.cboAssignCategory.Images.Add(CType(resources.GetObject("cboAssignCategory.Images"), System.Drawing.Image))
        Me.cboAssignCategory.LimitToList = True
        Me.cboAssignCategory.Location = New System.Drawing.Point(123, 13)
        Me.cboAssignCategory.MatchEntryTimeout = CType(2000, Long)
        Me.cboAssignCategory.MaxDropDownItems = CType(5, Short)
        Me.cboAssignCategory.MaxLength = 32767
        Me.cboAssignCategory.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboAssignCategory.Name = "cboAssignCategory"
        Me.cboAssignCategory.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboAssignCategory.Size = New System.Drawing.Size(120, 21)
        Me.cboAssignCategory.TabIndex = 10
        Me.cboAssignCategory.Text = "C1Combo1"
        Me.cboAssignCategory.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboAssignCategory.PropBag = resources.GetString("cboAssignCategory.PropBag")
        '
        'grpExecuteProgramOptions
        '
        Me.grpExecuteProgramOptions.Controls.Add(Me.optDOSCommand)
        Me.grpExecuteProgramOptions.Controls.Add(Me.optManualCommand)
        Me.grpExecuteProgramOptions.Controls.Add(Me.cmdBrowseForDOSCommand)
        Me.grpExecuteProgramOptions.Controls.Add(Me.txtDOSDestinationPath)
        Me.grpExecuteProgramOptions.Controls.Add(Me.cboDOSCommands)
        Me.grpExecuteProgramOptions.Controls.Add(Me.cmdExecuteBrowseForProgram)
        Me.grpExecuteProgramOptions.Controls.Add(Me.txtExecuteCommandLine)
        Me.grpExecuteProgramOptions.Location = New System.Drawing.Point(2, 170)
        Me.grpExecuteProgramOptions.Name = "grpExecuteProgramOptions"
        Me.grpExecuteProgramOptions.Size = New System.Drawing.Size(449, 64)
        Me.grpExecuteProgramOptions.TabIndex = 29
        Me.grpExecuteProgramOptions.TabStop = False
        '
        'optDOSCommand
        '
        Me.optDOSCommand.AutoSize = True
        Me.optDOSCommand.Location = New System.Drawing.Point(10, 42)
        Me.optDOSCommand.Name = "optDOSCommand"
        Me.optDOSCommand.Size = New System.Drawing.Size(14, 13)
        Me.optDOSCommand.TabIndex = 26
        Me.optDOSCommand.TabStop = True
        Me.optDOSCommand.UseVisualStyleBackColor = True
        '
        'optManualCommand
        '
        Me.optManualCommand.AutoSize = True
        Me.optManualCommand.Location = New System.Drawing.Point(10, 16)
        Me.optManualCommand.Name = "optManualCommand"
        Me.optManualCommand.Size = New System.Drawing.Size(14, 13)
        Me.optManualCommand.TabIndex = 2
        Me.optManualCommand.TabStop = True
        Me.optManualCommand.UseVisualStyleBackColor = True
        '
        'cmdBrowseForDOSCommand
        '
        Me.cmdBrowseForDOSCommand.Location = New System.Drawing.Point(410, 37)
        Me.cmdBrowseForDOSCommand.Name = "cmdBrowseForDOSCommand"
        Me.cmdBrowseForDOSCommand.Size = New System.Drawing.Size(28, 22)
        Me.cmdBrowseForDOSCommand.TabIndex = 27
        Me.cmdBrowseForDOSCommand.Text = "..."
        Me.cmdBrowseForDOSCommand.UseVisualStyleBackColor = True
        '
        'txtDOSDestinationPath
        '
        Me.txtDOSDestinationPath.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtDOSDestinationPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDOSDestinationPath.Location = New System.Drawing.Point(109, 39)
        Me.txtDOSDestinationPath.Name = "txtDOSDestinationPath"
        Me.txtDOSDestinationPath.ReadOnly = True
        Me.txtDOSDestinationPath.Size = New System.Drawing.Size(294, 18)
        Me.txtDOSDestinationPath.TabIndex = 28
        Me.txtDOSDestinationPath.Tag = Nothing
        Me.txtDOSDestinationPath.TextDetached = True
        '
        'cboDOSCommands
        '
        Me.cboDOSCommands.AutoSelect = True
        Me.cboDOSCommands.Caption = ""
        Me.cboDOSCommands.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboDOSCommands.ColumnHeaders = False
        Me.cboDOSCommands.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboDOSCommands.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboDOSCommands.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboDOSCommands.Images.Add(CType(resources.GetObject("cboDOSCommands.Images"), System.Drawing.Image))
        Me.cboDOSCommands.LimitToList = True
        Me.cboDOSCommands.Location = New System.Drawing.Point(31, 38)
        Me.cboDOSCommands.MatchEntryTimeout = CType(2000, Long)
        Me.cboDOSCommands.MaxDropDownItems = CType(5, Short)
        Me.cboDOSCommands.MaxLength = 32767
        Me.cboDOSCommands.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboDOSCommands.Name = "cboDOSCommands"
        Me.cboDOSCommands.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboDOSCommands.Size = New System.Drawing.Size(73, 21)
        Me.cboDOSCommands.TabIndex = 25
        Me.cboDOSCommands.Text = "Copy"
        Me.cboDOSCommands.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboDOSCommands.PropBag = resources.GetString("cboDOSCommands.PropBag")
        '
        'cmdExecuteBrowseForProgram
        '
        Me.cmdExecuteBrowseForProgram.Location = New System.Drawing.Point(410, 11)
        Me.cmdExecuteBrowseForProgram.Name = "cmdExecuteBrowseForProgram"
        Me.cmdExecuteBrowseForProgram.Size = New System.Drawing.Size(28, 22)
        Me.cmdExecuteBrowseForProgram.TabIndex = 16
        Me.cmdExecuteBrowseForProgram.Text = "..."
        Me.cmdExecuteBrowseForProgram.UseVisualStyleBackColor = True
        '
        'txtExecuteCommandLine
        '
        Me.txtExecuteCommandLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtExecuteCommandLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExecuteCommandLine.Location = New System.Drawing.Point(31, 13)
        Me.txtExecuteCommandLine.Name = "txtExecuteCommandLine"
        Me.txtExecuteCommandLine.Size = New System.Drawing.Size(372, 18)
        Me.txtExecuteCommandLine.TabIndex = 15
        Me.txtExecuteCommandLine.Tag = Nothing
        Me.txtExecuteCommandLine.TextDetached = True
        '
        'chkRemoveEmailHeader
        '
        Me.chkRemoveEmailHeader.AutoSize = True
        Me.chkRemoveEmailHeader.Location = New System.Drawing.Point(12, 52)
        Me.chkRemoveEmailHeader.Name = "chkRemoveEmailHeader"
        Me.chkRemoveEmailHeader.Size = New System.Drawing.Size(147, 17)
        Me.chkRemoveEmailHeader.TabIndex = 24
        Me.chkRemoveEmailHeader.Text = "Remove the email header"
        Me.chkRemoveEmailHeader.UseVisualStyleBackColor = True
        '
        'optPaperSizeA4
        '
        Me.optPaperSizeA4.AutoSize = True
        Me.optPaperSizeA4.Location = New System.Drawing.Point(233, 108)
        Me.optPaperSizeA4.Name = "optPaperSizeA4"
        Me.optPaperSizeA4.Size = New System.Drawing.Size(165, 17)
        Me.optPaperSizeA4.TabIndex = 23
        Me.optPaperSizeA4.TabStop = True
        Me.optPaperSizeA4.Text = "Generate A4 Size Email PDFs"
        Me.optPaperSizeA4.UseVisualStyleBackColor = True
        '
        'optPaperSizeLetter
        '
        Me.optPaperSizeLetter.AutoSize = True
        Me.optPaperSizeLetter.Location = New System.Drawing.Point(12, 108)
        Me.optPaperSizeLetter.Name = "optPaperSizeLetter"
        Me.optPaperSizeLetter.Size = New System.Drawing.Size(197, 17)
        Me.optPaperSizeLetter.TabIndex = 22
        Me.optPaperSizeLetter.TabStop = True
        Me.optPaperSizeLetter.Text = "Generate US Letter Size Email PDFs"
        Me.optPaperSizeLetter.UseVisualStyleBackColor = True
        '
        'chkPageNumbersWanted
        '
        Me.chkPageNumbersWanted.AutoSize = True
        Me.chkPageNumbersWanted.Location = New System.Drawing.Point(12, 70)
        Me.chkPageNumbersWanted.Name = "chkPageNumbersWanted"
        Me.chkPageNumbersWanted.Size = New System.Drawing.Size(234, 17)
        Me.chkPageNumbersWanted.TabIndex = 17
        Me.chkPageNumbersWanted.Text = "Create page numbers in the generated email"
        Me.chkPageNumbersWanted.UseVisualStyleBackColor = True
        '
        'chkExecute
        '
        Me.chkExecute.AutoSize = True
        Me.chkExecute.ForeColor = System.Drawing.Color.Black
        Me.chkExecute.Location = New System.Drawing.Point(12, 149)
        Me.chkExecute.Name = "chkExecute"
        Me.chkExecute.Size = New System.Drawing.Size(226, 17)
        Me.chkExecute.TabIndex = 14
        Me.chkExecute.Text = "Execute a program after saving the PDF(s)"
        Me.chkExecute.UseVisualStyleBackColor = True
        '
        'chkAccountNameWanted
        '
        Me.chkAccountNameWanted.AutoSize = True
        Me.chkAccountNameWanted.Location = New System.Drawing.Point(12, 89)
        Me.chkAccountNameWanted.Name = "chkAccountNameWanted"
        Me.chkAccountNameWanted.Size = New System.Drawing.Size(283, 17)
        Me.chkAccountNameWanted.TabIndex = 13
        Me.chkAccountNameWanted.Text = "Include the mailbox owner name at the top of the email"
        Me.chkAccountNameWanted.UseVisualStyleBackColor = True
        '
        'chkRawAttachmentsAlwaysWanted
        '
        Me.chkRawAttachmentsAlwaysWanted.AutoSize = True
        Me.chkRawAttachmentsAlwaysWanted.Location = New System.Drawing.Point(12, 129)
        Me.chkRawAttachmentsAlwaysWanted.Name = "chkRawAttachmentsAlwaysWanted"
        Me.chkRawAttachmentsAlwaysWanted.Size = New System.Drawing.Size(350, 17)
        Me.chkRawAttachmentsAlwaysWanted.TabIndex = 12
        Me.chkRawAttachmentsAlwaysWanted.Text = "Always include attachments as ""raw"" attachments (do not transcribe)"
        Me.chkRawAttachmentsAlwaysWanted.UseVisualStyleBackColor = True
        '
        'C1SuperLabel2
        '
        Me.C1SuperLabel2.ForeColor = System.Drawing.Color.Black
        Me.C1SuperLabel2.Location = New System.Drawing.Point(247, 21)
        Me.C1SuperLabel2.Name = "C1SuperLabel2"
        Me.C1SuperLabel2.Size = New System.Drawing.Size(100, 22)
        Me.C1SuperLabel2.TabIndex = 11
        Me.C1SuperLabel2.Text = "Use PDF standard:"
        Me.C1SuperLabel2.UseMnemonic = True
        '
        'cboPDFVersion
        '
        Me.cboPDFVersion.AutoSelect = True
        Me.cboPDFVersion.Caption = ""
        Me.cboPDFVersion.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboPDFVersion.ColumnHeaders = False
        Me.cboPDFVersion.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboPDFVersion.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboPDFVersion.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboPDFVersion.Images.Add(CType(resources.GetObject("cboPDFVersion.Images"), System.Drawing.Image))
        Me.cboPDFVersion.LimitToList = True
        Me.cboPDFVersion.Location = New System.Drawing.Point(352, 21)
        Me.cboPDFVersion.MatchEntryTimeout = CType(2000, Long)
        Me.cboPDFVersion.MaxDropDownItems = CType(5, Short)
        Me.cboPDFVersion.MaxLength = 32767
        Me.cboPDFVersion.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboPDFVersion.Name = "cboPDFVersion"
        Me.cboPDFVersion.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboPDFVersion.Size = New System.Drawing.Size(73, 21)
        Me.cboPDFVersion.TabIndex = 10
        Me.cboPDFVersion.Text = "Default"
        Me.cboPDFVersion.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboPDFVersion.PropBag = resources.GetString("cboPDFVersion.PropBag")
        '
        'C1SuperLabel1
        '
        Me.C1SuperLabel1.ForeColor = System.Drawing.Color.Black
        Me.C1SuperLabel1.Location = New System.Drawing.Point(12, 21)
        Me.C1SuperLabel1.Name = "C1SuperLabel1"
        Me.C1SuperLabel1.Size = New System.Drawing.Size(100, 22)
        Me.C1SuperLabel1.TabIndex = 9
        Me.C1SuperLabel1.Text = "Compression level:"
        Me.C1SuperLabel1.UseMnemonic = True
        '
        'cboCompressionLevel
        '
        Me.cboCompressionLevel.AutoSelect = True
        Me.cboCompressionLevel.Caption = ""
        Me.cboCompressionLevel.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboCompressionLevel.ColumnHeaders = False
        Me.cboCompressionLevel.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboCompressionLevel.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboCompressionLevel.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboCompressionLevel.Images.Add(CType(resources.GetObject("cboCompressionLevel.Images"), System.Drawing.Image))
        Me.cboCompressionLevel.LimitToList = True
        Me.cboCompressionLevel.Location = New System.Drawing.Point(112, 21)
        Me.cboCompressionLevel.MatchEntryTimeout = CType(2000, Long)
        Me.cboCompressionLevel.MaxDropDownItems = CType(5, Short)
        Me.cboCompressionLevel.MaxLength = 32767
        Me.cboCompressionLevel.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboCompressionLevel.Name = "cboCompressionLevel"
        Me.cboCompressionLevel.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboCompressionLevel.Size = New System.Drawing.Size(73, 21)
        Me.cboCompressionLevel.TabIndex = 8
        Me.cboCompressionLevel.Text = "Default"
        Me.cboCompressionLevel.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboCompressionLevel.PropBag = resources.GetString("cboCompressionLevel.PropBag")
        '
        'grpBatchMode
        '
        Me.grpBatchMode.Controls.Add(Me.cmdProcessNow2)
        Me.grpBatchMode.Controls.Add(Me.lblSaveAlreadyReceivedEmails)
        Me.grpBatchMode.Location = New System.Drawing.Point(7, 289)
        Me.grpBatchMode.Name = "grpBatchMode"
        Me.grpBatchMode.Size = New System.Drawing.Size(454, 42)
        Me.grpBatchMode.TabIndex = 0
        Me.grpBatchMode.TabStop = False
        Me.grpBatchMode.Text = "Batch Mode"
        '
        'cmdProcessNow2
        '
        Me.cmdProcessNow2.Location = New System.Drawing.Point(304, 12)
        Me.cmdProcessNow2.Name = "cmdProcessNow2"
        Me.cmdProcessNow2.Size = New System.Drawing.Size(106, 22)
        Me.cmdProcessNow2.TabIndex = 1
        Me.cmdProcessNow2.Text = "&Process Now..."
        Me.cmdProcessNow2.UseVisualStyleBackColor = True
        '
        'lblSaveAlreadyReceivedEmails
        '
        Me.lblSaveAlreadyReceivedEmails.ForeColor = System.Drawing.Color.Black
        Me.lblSaveAlreadyReceivedEmails.Location = New System.Drawing.Point(26, 12)
        Me.lblSaveAlreadyReceivedEmails.Name = "lblSaveAlreadyReceivedEmails"
        Me.lblSaveAlreadyReceivedEmails.Size = New System.Drawing.Size(206, 22)
        Me.lblSaveAlreadyReceivedEmails.TabIndex = 0
        Me.lblSaveAlreadyReceivedEmails.Text = "Process already received emails:"
        Me.lblSaveAlreadyReceivedEmails.UseMnemonic = True
        '
        'C1DockingTabPage3
        '
        Me.C1DockingTabPage3.Controls.Add(Me.grpExceptions)
        Me.C1DockingTabPage3.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.Size = New System.Drawing.Size(498, 375)
        Me.C1DockingTabPage3.TabIndex = 4
        Me.C1DockingTabPage3.Text = "E&xceptions"
        '
        'grpExceptions
        '
        Me.grpExceptions.Controls.Add(Me.chkIncludeFailedAttachments)
        Me.grpExceptions.Controls.Add(Me.chkExceptionsSuppressSuccessPromptsWanted)
        Me.grpExceptions.Controls.Add(Me.chkExceptionSuppressWarningsWanted)
        Me.grpExceptions.Controls.Add(Me.txtExceptionMoveFolder)
        Me.grpExceptions.Controls.Add(Me.cmdExceptionChooseFolder)
        Me.grpExceptions.Controls.Add(Me.chkExceptionMoveWanted)
        Me.grpExceptions.Controls.Add(Me.lblExceptionInstructions)
        Me.grpExceptions.Location = New System.Drawing.Point(7, 9)
        Me.grpExceptions.Name = "grpExceptions"
        Me.grpExceptions.Size = New System.Drawing.Size(438, 190)
        Me.grpExceptions.TabIndex = 5
        Me.grpExceptions.TabStop = False
        Me.grpExceptions.Text = "Exceptions And Error Conditions"
        '
        'chkIncludeFailedAttachments
        '
        Me.chkIncludeFailedAttachments.AutoSize = True
        Me.chkIncludeFailedAttachments.ForeColor = System.Drawing.Color.Black
        Me.chkIncludeFailedAttachments.Location = New System.Drawing.Point(20, 155)
        Me.chkIncludeFailedAttachments.Name = "chkIncludeFailedAttachments"
        Me.chkIncludeFailedAttachments.Size = New System.Drawing.Size(361, 17)
        Me.chkIncludeFailedAttachments.TabIndex = 10
        Me.chkIncludeFailedAttachments.Text = "If an attachment fails to convert, include it as a raw attachment anyway"
        Me.chkIncludeFailedAttachments.UseVisualStyleBackColor = True
        '
        'chkExceptionsSuppressSuccessPromptsWanted
        '
        Me.chkExceptionsSuppressSuccessPromptsWanted.AutoSize = True
        Me.chkExceptionsSuppressSuccessPromptsWanted.ForeColor = System.Drawing.Color.Black
        Me.chkExceptionsSuppressSuccessPromptsWanted.Location = New System.Drawing.Point(20, 134)
        Me.chkExceptionsSuppressSuccessPromptsWanted.Name = "chkExceptionsSuppressSuccessPromptsWanted"
        Me.chkExceptionsSuppressSuccessPromptsWanted.Size = New System.Drawing.Size(218, 17)
        Me.chkExceptionsSuppressSuccessPromptsWanted.TabIndex = 9
        Me.chkExceptionsSuppressSuccessPromptsWanted.Text = "Suppress successful conversion prompts"
        Me.chkExceptionsSuppressSuccessPromptsWanted.UseVisualStyleBackColor = True
        '
        'chkExceptionSuppressWarningsWanted
        '
        Me.chkExceptionSuppressWarningsWanted.AutoSize = True
        Me.chkExceptionSuppressWarningsWanted.ForeColor = System.Drawing.Color.Black
        Me.chkExceptionSuppressWarningsWanted.Location = New System.Drawing.Point(20, 115)
        Me.chkExceptionSuppressWarningsWanted.Name = "chkExceptionSuppressWarningsWanted"
        Me.chkExceptionSuppressWarningsWanted.Size = New System.Drawing.Size(150, 17)
        Me.chkExceptionSuppressWarningsWanted.TabIndex = 8
        Me.chkExceptionSuppressWarningsWanted.Text = "Suppress warning prompts"
        Me.chkExceptionSuppressWarningsWanted.UseVisualStyleBackColor = True
        '
        'txtExceptionMoveFolder
        '
        Me.txtExceptionMoveFolder.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtExceptionMoveFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExceptionMoveFolder.Location = New System.Drawing.Point(38, 91)
        Me.txtExceptionMoveFolder.Name = "txtExceptionMoveFolder"
        Me.txtExceptionMoveFolder.Size = New System.Drawing.Size(388, 18)
        Me.txtExceptionMoveFolder.TabIndex = 5
        Me.txtExceptionMoveFolder.Tag = Nothing
        Me.txtExceptionMoveFolder.TextDetached = True
        '
        'cmdExceptionChooseFolder
        '
        Me.cmdExceptionChooseFolder.Location = New System.Drawing.Point(308, 65)
        Me.cmdExceptionChooseFolder.Name = "cmdExceptionChooseFolder"
        Me.cmdExceptionChooseFolder.Size = New System.Drawing.Size(116, 22)
        Me.cmdExceptionChooseFolder.TabIndex = 4
        Me.cmdExceptionChooseFolder.Text = "&Choose Folder..."
        Me.cmdExceptionChooseFolder.UseVisualStyleBackColor = True
        '
        'chkExceptionMoveWanted
        '
        Me.chkExceptionMoveWanted.AutoSize = True
        Me.chkExceptionMoveWanted.ForeColor = System.Drawing.Color.Black
        Me.chkExceptionMoveWanted.Location = New System.Drawing.Point(20, 67)
        Me.chkExceptionMoveWanted.Name = "chkExceptionMoveWanted"
        Me.chkExceptionMoveWanted.Size = New System.Drawing.Size(197, 17)
        Me.chkExceptionMoveWanted.TabIndex = 3
        Me.chkExceptionMoveWanted.Text = "Move the email to an Outlook folder:"
        Me.chkExceptionMoveWanted.UseVisualStyleBackColor = True
        '
        'lblExceptionInstructions
        '
        Me.lblExceptionInstructions.ForeColor = System.Drawing.Color.Black
        Me.lblExceptionInstructions.Location = New System.Drawing.Point(26, 20)
        Me.lblExceptionInstructions.Name = "lblExceptionInstructions"
        Me.lblExceptionInstructions.Size = New System.Drawing.Size(406, 42)
        Me.lblExceptionInstructions.TabIndex = 0
        Me.lblExceptionInstructions.Text = "If the email and/or the attachments cannot be saved as a PDF for any reason, deci" &
    "de what should happen to the email:"
        Me.lblExceptionInstructions.UseMnemonic = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'UC1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Controls.Add(Me.vsIndexTab1)
        Me.Name = "UC1"
        Me.Size = New System.Drawing.Size(500, 400)
        CType(Me.vsIndexTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vsIndexTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.frmFilteringRules.ResumeLayout(False)
        Me.frmFilteringRules.PerformLayout()
        CType(Me.cmdAdvancedFilters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaveByFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaveByBody, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaveBySubject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmWhenToSave.ResumeLayout(False)
        Me.frmWhenToSave.PerformLayout()
        CType(Me.cmdChooseHotkeys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdMultiFolders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSingleFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstFolderName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.frmWhatToSaveAsPDF.ResumeLayout(False)
        Me.frmWhatToSaveAsPDF.PerformLayout()
        CType(Me.C1Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaveFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSaveFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxAttachments.ResumeLayout(False)
        Me.GroupBoxAttachments.PerformLayout()
        CType(Me.C1Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAttachmentsSaveFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdAttachmentsSaveFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboIncludeEmailPosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrintAttachmentsFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameSaveOptions.ResumeLayout(False)
        Me.frameSaveOptions.PerformLayout()
        CType(Me.cmdRenameOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage4.ResumeLayout(False)
        Me.grpPDFGenerationOptions.ResumeLayout(False)
        Me.grpPDFGenerationOptions.PerformLayout()
        Me.frmCategorizeEmails.ResumeLayout(False)
        Me.frmCategorizeEmails.PerformLayout()
        CType(Me.cboPrintEmailStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAssignCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpExecuteProgramOptions.ResumeLayout(False)
        Me.grpExecuteProgramOptions.PerformLayout()
        CType(Me.cmdBrowseForDOSCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDOSDestinationPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboDOSCommands, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdExecuteBrowseForProgram, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtExecuteCommandLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPDFVersion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCompressionLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBatchMode.ResumeLayout(False)
        CType(Me.cmdProcessNow2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage3.ResumeLayout(False)
        Me.grpExceptions.ResumeLayout(False)
        Me.grpExceptions.PerformLayout()
        CType(Me.txtExceptionMoveFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdExceptionChooseFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
