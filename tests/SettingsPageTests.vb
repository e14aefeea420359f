Imports C1.Win.C1Command
Imports C1.Win.C1Input
Imports C1.Win.C1List
Imports ElnetoShared.CYSUtil

''' <summary>The settings page as the host opens it, and each job on its four tabs.</summary>
Public Class SettingsPageTests
    Inherits PageTest

    ''' <summary>
    ''' Returns the items of a ListBox, or else of a ComboBox, as strings so they can be compared
    ''' with an array. Any list control that is neither fails the cast.
    ''' </summary>
    Private Shared Function Items(ByVal list As ListControl) As String()
        Dim source As IList = If(TypeOf list Is ListBox, CType(list, ListBox).Items, CType(list, ComboBox).Items)
        Return source.Cast(Of Object)().Select(Function(item) CStr(item)).ToArray()
    End Function

    ''' <summary>
    ''' Stores settings before the host opens, so the page can only have read them at load time. A
    ''' SaveAll of 0 must select the save-only filtering rule, and a PostProcess of 2 must select
    ''' the Delete option.
    ''' </summary>
    <Fact>
    Public Sub SetHostLoadsTheSavedValuesIntoThePage()
        Setting("SavePath") = PdfFolder & "/saved/"
        Setting("FilterSubjectLineEnabled") = "1"
        Setting("FilterSubjectLine") = "Invoice*"
        Setting("SaveAll") = "0"
        Setting("PostProcess") = "2"

        Dim host = OpenHost()

        Assert.Equal({"&Email Settings", "PDF &File Settings", "&Settings and Utilities", "E&xceptions"},
                     Find(Of C1DockingTab)(host, "vsIndexTab1").TabPages.Cast(Of TabPage)().Select(Function(p) p.Text))
        Assert.Equal(PdfFolder & "/saved/", Find(Of C1TextBox)(host, "txtSaveFolder").Text)
        Assert.True(Find(Of CheckBox)(host, "chkSaveBySubject").Checked)
        Assert.Equal("Invoice*", Find(Of C1TextBox)(host, "txtSaveBySubject").Text)
        Assert.True(Find(Of RadioButton)(host, "optFilteringRuleSaveOnly").Checked)
        Assert.True(Find(Of RadioButton)(host, "optPostProcessDelete").Checked)
        ' Loading stored values into the controls must not count as a user change, so the page
        ' stays clean after opening.
        Assert.False(host.Page.Dirty)
        ' No prompt may have appeared without a queued answer; the other tests end with the same
        ' check.
        Assert.Empty(Answers.Unexpected)
    End Sub

    ''' <summary>
    ''' An incomplete rule is a filter box that is checked while its text is empty. Checking the
    ''' body filter also forces the save-only choice. Apply must then refuse to store anything and
    ''' keep the page dirty.
    ''' </summary>
    <Fact>
    Public Sub FilteringRulesSwitchTheChoiceAndAnIncompleteRuleStopsApply()
        Dim host = OpenHost()

        Check(host, "chkSaveByBody")
        Assert.True(Find(Of RadioButton)(host, "optFilteringRuleSaveOnly").Checked)
        Assert.Contains("'If Filename Contains' checked", HotHelp(host))

        ' The message box is modal, so its answer must be queued before the click that raises it.
        Answers.MessageBox("OK")
        Click(host, "cmdApply")
        Assert.Contains("'If Filename Contains' checked", Answers.Messages.Single())
        ' SaveAll still reads empty, which shows that Apply stopped before writing any value.
        Assert.Equal("", Setting("SaveAll"))
        Assert.True(host.Page.Dirty)

        ' Typing text into a filter field checks the box beside it without a separate click.
        Find(Of C1TextBox)(host, "txtSaveByFrom").Text = "anna"
        Assert.True(Find(Of CheckBox)(host, "chkSaveByFrom").Checked)

        ' Choosing save-all clears all three filter boxes, and with them every 'checked' warning
        ' in the help line.
        Find(Of RadioButton)(host, "optFilteringRuleSaveAll").Checked = True
        Assert.False(Find(Of CheckBox)(host, "chkSaveBySubject").Checked)
        Assert.False(Find(Of CheckBox)(host, "chkSaveByBody").Checked)
        Assert.False(Find(Of CheckBox)(host, "chkSaveByFrom").Checked)
        Assert.DoesNotContain("checked", HotHelp(host))

        ' An empty attachments folder is reported through the help line while the user is still
        ' editing, not only on Apply.
        Find(Of C1TextBox)(host, "txtAttachmentsSaveFolder").Text = ""
        Assert.Contains("You must supply a location", HotHelp(host))
        Assert.Empty(Answers.Unexpected)
    End Sub

    ''' <summary>
    ''' Runs a full Apply: values are written, missing folders are created after the user confirms,
    ''' and the engine is told to refresh the hotkey. Reopening the host then proves that every
    ''' value was stored.
    ''' </summary>
    <Fact>
    Public Sub ApplyStoresTheValuesCreatesMissingFoldersAndTellsTheEngine()
        Dim newPdf As String = Path.Combine(Root, "new", "pdf")
        Dim newAttachments As String = Path.Combine(Root, "new", "attachments")
        Dim host = OpenHost()
        ' A freshly opened page has nothing to apply, so the button starts disabled.
        Assert.False(Find(Of Button)(host, "cmdApply").Enabled)

        ' This OK answers the prompt raised while the boxes below are checked. It is the first of
        ' the four messages counted after Apply.
        Answers.MessageBox("OK")
        Check(host, "chkAutomatic")
        Assert.True(host.Page.Dirty)
        Assert.True(Find(Of Button)(host, "cmdApply").Enabled)
        Check(host, "chkEnableHotkey")
        Check(host, "chkImitate", False)
        Check(host, "chkPrintWanted")
        Find(Of C1TextBox)(host, "txtSaveBySubject").Text = "Invoice"
        Find(Of C1TextBox)(host, "txtSaveFolder").Text = newPdf
        Find(Of C1TextBox)(host, "txtAttachmentsSaveFolder").Text = newAttachments

        ' The two Yes answers agree to create the new PDF folder and the new attachments folder.
        ' The OK answers the closing 'Process Now' message.
        Answers.MessageBox("Yes").MessageBox("Yes").MessageBox("OK")
        Click(host, "cmdApply")

        ' Messages accumulate across the whole test: one from the checkboxes and three from Apply,
        ' in the order listed.
        Assert.Equal(4, Answers.Messages.Count)
        Assert.Contains(newPdf, Answers.Messages(1))
        Assert.Contains(newAttachments, Answers.Messages(2))
        Assert.Contains("Process Now", Answers.Messages(3))
        Assert.True(Directory.Exists(newPdf))
        Assert.True(Directory.Exists(newAttachments))
        Assert.Contains("SaveAsPDF: RefreshHotkey", EngineMessages)
        ' A successful Apply clears the dirty flag and disables the button again until the next
        ' edit.
        Assert.False(host.Page.Dirty)
        Assert.False(Find(Of Button)(host, "cmdApply").Enabled)
        ' The Choose Hotkey dialog has a single TextBox; filling it with Ctrl+F7 and pressing OK
        ' changes the pending hotkey.
        Answers.Dialog("Choose Hotkey",
                       Sub(f)
                           DialogAnswers.AllControls(f).OfType(Of TextBox)().Single().Text = "Ctrl+F7"
                           DialogAnswers.Press(f, "OK")
                       End Sub)
        ' The hotkey controls are hidden on the page, so its button is clicked from code.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Find(Of Button)(host, "cmdChooseHotkeys"), {EventArgs.Empty})
        Click(host, "cmdApply")
        ' Each Apply sends RefreshHotkey, so two Applies give two messages. The earlier keystroke,
        ' F3 here, is kept in OldHotkeyKeystroke while the new one goes to HotkeyKeystroke.
        Assert.Equal(2, EngineMessages.Count(Function(m) m = "SaveAsPDF: RefreshHotkey"))
        Assert.Equal({"F3", "Ctrl+F7"}, {Setting("OldHotkeyKeystroke"), Setting("HotkeyKeystroke")})

        host.Close()
        Dim again = OpenHost()
        Assert.True(Find(Of CheckBox)(again, "chkAutomatic").Checked)
        Assert.True(Find(Of CheckBox)(again, "chkEnableHotkey").Checked)
        Assert.False(Find(Of CheckBox)(again, "chkImitate").Checked)
        Assert.True(Find(Of CheckBox)(again, "chkPrintWanted").Checked)
        Assert.True(Find(Of RadioButton)(again, "optFilteringRuleSaveOnly").Checked)
        Assert.True(Find(Of CheckBox)(again, "chkSaveBySubject").Checked)
        Assert.Equal("Invoice", Find(Of C1TextBox)(again, "txtSaveBySubject").Text)
        ' Stored folders come back with a trailing backslash added to the typed path.
        Assert.Equal(newPdf & "\", Find(Of C1TextBox)(again, "txtSaveFolder").Text)
        Assert.Equal(newAttachments & "\", Find(Of C1TextBox)(again, "txtAttachmentsSaveFolder").Text)
        Assert.Empty(Answers.Unexpected)
    End Sub

    ''' <summary>
    ''' The folder lists are filled from picker dialogs. Each chosen folder is stored in numbered
    ''' slots holding its name, entry id, store id and full path, and the list is rebuilt when the
    ''' host reopens.
    ''' </summary>
    <Fact>
    Public Sub ChosenFoldersAreListedStoredAndLoadedAgain()
        ' Creates the nested folder in the test store so the picker can offer Inbox\Projects.
        Directory.CreateDirectory(Path.Combine(Store, "Inbox", "Projects"))
        Dim host = OpenHost()

        Answers.Dialog("FolderPickerForm", Sub(f) PickFolders(f, "Inbox", "Inbox\Projects", "Sent Items"))
        Click(host, "cmdMultiFolders")
        Answers.Dialog("FolderPickerForm", Sub(f) PickFolders(f, "Inbox", "Inbox\Projects", "Outbox"))
        ' The second multi-folder pick replaces the first one rather than adding to it, as the
        ' list contents below show.
        Click(host, "cmdMultiFolders")

        Assert.Equal({"Inbox", "Projects"}, Items(Find(Of C1List)(host, "lstFolderName")))
        ' FolderCount reads 3 while only slots 0 and 1 hold names; slot 2 stays empty.
        Assert.Equal("3", Setting("FolderCount"))
        ' For slot 0 the entry id equals the folder's path inside the store, and the full path is
        ' the store name and that path joined under a leading double backslash.
        Assert.Equal({"Inbox", "Inbox", "Mailbox", "\\Mailbox\Inbox"},
                     {Setting("FolderName0"), Setting("FolderEntryId0"), Setting("FolderStoreId0"), Setting("FolderFullPath0")})
        Assert.Equal({"Projects", "Inbox\Projects"}, {Setting("FolderName1"), Setting("FolderEntryId1")})
        Assert.Equal("", Setting("FolderName2"))
        Assert.True(host.Page.Dirty)

        Answers.Dialog("FolderPickerForm", Sub(f) PickFolders(f, "Sent Items"))
        ' A single-folder pick replaces the whole list with one entry.
        Click(host, "cmdSingleFolder")
        Assert.Equal({"Sent Items"}, Items(Find(Of C1List)(host, "lstFolderName")))

        host.Close()
        Dim again = OpenHost()
        Assert.Equal({"Sent Items"}, Items(Find(Of C1List)(again, "lstFolderName")))
        Answers.Dialog("FolderPickerForm", Sub(f) PickFolders(f, "Drafts"))
        Click(again, "cmdSingleFolder")
        ' After the reopen, picking Drafts stores a FolderCount of 1 but leaves FolderName0 empty.
        Assert.Equal({"1", ""}, {Setting("FolderCount"), Setting("FolderName0")})
        Assert.Empty(Answers.Unexpected)
    End Sub

    ''' <summary>
    ''' Browsing starts from the stored folder, so pressing OK at once accepts that folder. The
    ''' choice overwrites any typed text and the stored setting, while Cancel keeps both.
    ''' </summary>
    <Fact>
    Public Sub BrowseFillsTheFolderBoxesAndCancelChangesNothing()
        Dim pdfChoice As String = Path.Combine(Root, "chosen-pdf")
        Dim attachmentsChoice As String = Path.Combine(Root, "chosen-attachments")
        Directory.CreateDirectory(pdfChoice)
        Directory.CreateDirectory(attachmentsChoice)
        ' Stored with a forward slash, which is kept unchanged when the chosen folder is written
        ' back.
        Setting("SavePath") = pdfChoice & "/"
        Setting("AttachmentsSavePath") = attachmentsChoice & "/"
        Dim host = OpenHost()
        Dim saveFolder = Find(Of C1TextBox)(host, "txtSaveFolder")
        Dim attachmentsFolder = Find(Of C1TextBox)(host, "txtAttachmentsSaveFolder")
        saveFolder.Text = "typed"
        attachmentsFolder.Text = "typed"

        Answers.Dialog("Choose the folder for the PDF files", Sub(f) DialogAnswers.Press(f, "OK"))
        Click(host, "cmdSaveFolder")
        Assert.Equal(pdfChoice & "/", saveFolder.Text)
        Assert.Equal(pdfChoice & "/", Setting("SavePath"))

        Answers.Dialog("Choose the folder for the PDF files", Sub(f) DialogAnswers.Press(f, "OK"))
        ' The attachments browse uses the same dialog title as the PDF browse, so the same answer
        ' key is queued.
        Click(host, "cmdAttachmentsSaveFolder")
        Assert.Equal(attachmentsChoice & "/", attachmentsFolder.Text)
        Assert.Equal(attachmentsChoice & "/", Setting("AttachmentsSavePath"))

        saveFolder.Text = "typed"
        Answers.Dialog("Choose the folder for the PDF files", Sub(f) DialogAnswers.Press(f, "Cancel"))
        Click(host, "cmdSaveFolder")
        Assert.Equal("typed", saveFolder.Text)
        ' Cancel leaves the typed text in the box and keeps the setting it had before.
        Assert.Equal(pdfChoice & "/", Setting("SavePath"))
        Assert.Empty(Answers.Unexpected)
    End Sub

    ''' <summary>
    ''' The rename dialog first shows the stored defaults. Its validate button reports an invalid or
    ''' a valid format by message box, and Exit writes the date and time formats, their combination,
    ''' the keyword template and the overwrite flag.
    ''' </summary>
    <Fact>
    Public Sub RenameOptionsShowTheStoredFormatsValidateThemAndStoreThemOnExit()
        Dim host = OpenHost()
        Dim shown As New List(Of String)
        Answers.Dialog("frmRenameOptions",
                       Sub(f)
                           shown.AddRange({f.Text, Find(Of ComboBox)(f, "cboDateFormat").Text, Find(Of ComboBox)(f, "cboTimeFormat").Text,
                                           Find(Of TextBox)(f, "txtTemplateFileName").Text, CStr(Find(Of CheckBox)(f, "chkOverwriteWanted").Checked)})
                           Find(Of ComboBox)(f, "cboDateFormat").Text = "yyyyMMdd"
                           ' A trailing backslash makes the time format invalid, which produces
                           ' the first message.
                           Find(Of ComboBox)(f, "cboTimeFormat").Text = "HH:mm\"
                           Click(f, "btnValidateFormat")
                           Find(Of ComboBox)(f, "cboTimeFormat").Text = "HH:mm"
                           Click(f, "btnValidateFormat")
                           Find(Of TextBox)(f, "txtTemplateFileName").Text = "<sender name> <subject>"
                           Check(f, "chkOverwriteWanted", False)
                           Click(f, "cmdExit")
                       End Sub).MessageBox("OK").MessageBox("OK")
        Click(host, "cmdRenameOptions")

        Assert.Equal({"Renaming Options", "MM/dd/yyyy", "h:mm tt", "<subject> - <received date>", "True"}, shown)
        Assert.Contains("invalid format", Answers.Messages(0))
        ' The valid-format message shows the current moment formatted with the chosen date format,
        ' so its text starts with today's date as yyyyMMdd.
        Assert.Contains("valid format.  Current date and time in that format: " & Now.ToString("yyyyMMdd"), Answers.Messages(1))
        ' AutomaticRenameDateTimeFormat is the date format, a space and the time format:
        ' 'yyyyMMdd' and 'HH:mm' give 'yyyyMMdd HH:mm'. An unchecked overwrite box is stored as 0.
        Assert.Equal({"yyyyMMdd", "HH:mm", "0", "yyyyMMdd HH:mm", "<sender name> <subject>"},
                     {Setting("DateFormat"), Setting("TimeFormat"), Setting("OverwriteWanted"), Setting("AutomaticRenameDateTimeFormat"), Setting("AutomaticRenameKeywords")})

        ' Reopening the dialog shows the values that Exit stored.
        shown.Clear()
        Answers.Dialog("frmRenameOptions",
                       Sub(f)
                           shown.AddRange({Find(Of ComboBox)(f, "cboDateFormat").Text, CStr(Find(Of CheckBox)(f, "chkOverwriteWanted").Checked)})
                           Click(f, "cmdExit")
                       End Sub)
        Click(host, "cmdRenameOptions")
        Assert.Equal({"yyyyMMdd", "False"}, shown)
        Assert.Empty(Answers.Unexpected)
    End Sub

    <Fact>
    Public Sub TheExceptionFolderIsPickedAndTheExceptionOptionsAreStored()
        Dim host = OpenHost()
        ' The choose-folder button follows the move checkbox and stays disabled until moving is
        ' wanted.
        Assert.False(Find(Of C1Button)(host, "cmdExceptionChooseFolder").Enabled)
        Check(host, "chkExceptionMoveWanted")
        Assert.True(Find(Of C1Button)(host, "cmdExceptionChooseFolder").Enabled)

        Answers.Dialog("Select Folder", Sub(f) PickFolders(f, "Failed"))
        Click(host, "cmdExceptionChooseFolder")
        Assert.Equal("Failed", Find(Of C1TextBox)(host, "txtExceptionMoveFolder").Text)
        Check(host, "chkExceptionSuppressWarningsWanted")
        Check(host, "chkIncludeFailedAttachments", False)
        Click(host, "cmdApply")

        ' The picked folder gives its name and entry id, both 'Failed', and the store 'Mailbox'.
        ' The success-suppress option was never touched and is stored as 0.
        Assert.Equal({"1", "Failed", "Failed", "Mailbox", "1", "0", "0"},
                     {Setting("ExceptionMoveWanted"), Setting("ExceptionFolderName"), Setting("ExceptionFolderEntryId"), Setting("ExceptionFolderStoreId"),
                      Setting("ExceptionSuppressWarningsWanted"), Setting("ExceptionSuppressSuccessWanted"), Setting("IncludeFailedAttachments")})
        host.Close()
        Dim again = OpenHost()
        Assert.True(Find(Of CheckBox)(again, "chkExceptionMoveWanted").Checked)
        ' After a reload the button is enabled again, because the stored move flag checks the box.
        Assert.True(Find(Of C1Button)(again, "cmdExceptionChooseFolder").Enabled)
        Assert.Equal("Failed", Find(Of C1TextBox)(again, "txtExceptionMoveFolder").Text)
        Assert.True(Find(Of CheckBox)(again, "chkExceptionSuppressWarningsWanted").Checked)
        Assert.False(Find(Of CheckBox)(again, "chkIncludeFailedAttachments").Checked)
        Assert.Empty(Answers.Unexpected)
    End Sub

    ''' <summary>
    ''' The browse button and the options group depend on chkExecute. The chosen program is written
    ''' into the command line with ' %1' appended, and the copy or move destination comes from a
    ''' folder dialog.
    ''' </summary>
    <Fact>
    Public Sub TheProgramToExecuteAndTheCopyOrMoveChoiceAreStored()
        Dim program As String = Path.Combine(Root, "print-it.sh")
        ' The program file must exist so that the open dialog accepts it.
        File.WriteAllText(program, "#!/bin/sh" & vbLf)
        Dim host = OpenHost()
        Assert.False(Find(Of C1Button)(host, "cmdExecuteBrowseForProgram").Enabled)
        Check(host, "chkExecute")
        Assert.True(Find(Of GroupBox)(host, "grpExecuteProgramOptions").Enabled)
        Assert.True(Find(Of C1Button)(host, "cmdExecuteBrowseForProgram").Enabled)

        Answers.Dialog("Choose the program to run",
                       Sub(f)
                           ' Of the dialog's combo boxes, only the file-name box uses the DropDown
                           ' style, which identifies it.
                           DialogAnswers.AllControls(f).OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = program
                           DialogAnswers.Press(f, "Open")
                       End Sub)
        Click(host, "cmdExecuteBrowseForProgram")
        Assert.Equal(program & " %1", Find(Of C1TextBox)(host, "txtExecuteCommandLine").Text)

        Find(Of RadioButton)(host, "optDOSCommand").Checked = True
        Find(Of C1Combo)(host, "cboDOSCommands").Text = "Move"
        Answers.Dialog("Choose the folder to copy or move the PDF files into", Sub(f) DialogAnswers.Press(f, "OK"))
        Click(host, "cmdBrowseForDOSCommand")
        ' Pressing OK at once keeps the dialog's starting folder, which here is the user's
        ' documents folder.
        Dim destination As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Assert.Equal(destination, Find(Of C1TextBox)(host, "txtDOSDestinationPath").Text)
        Click(host, "cmdApply")

        ' Choosing the command option stores DOSSelectedOption as 1 and DOSManualOption as 0.
        Assert.Equal({"1", program & " %1", "1", "0", "Move", destination},
                     {Setting("ExecuteWanted"), Setting("ExecuteCommandLine"), Setting("DOSSelectedOption"), Setting("DOSManualOption"), Setting("DOSCommand"), Setting("DOSDestinationPath")})
        host.Close()
        Dim again = OpenHost()
        Assert.True(Find(Of CheckBox)(again, "chkExecute").Checked)
        Assert.Equal(program & " %1", Find(Of C1TextBox)(again, "txtExecuteCommandLine").Text)
        Assert.True(Find(Of RadioButton)(again, "optDOSCommand").Checked)
        Assert.Equal("Move", Find(Of C1Combo)(again, "cboDOSCommands").Text)
        Assert.Equal(destination, Find(Of C1TextBox)(again, "txtDOSDestinationPath").Text)
        Assert.Empty(Answers.Unexpected)
    End Sub

    ''' <summary>
    ''' Each status keeps its own category. Switching the status combo shows that status's category,
    ''' or nothing if none has been set, and each Apply stores the category of the status currently
    ''' selected.
    ''' </summary>
    <Fact>
    Public Sub TheCategoryOfEachStatusIsStoredAndShownAgain()
        Dim host = OpenHost()
        Dim status = Find(Of C1Combo)(host, "cboPrintEmailStatus")
        Dim category = Find(Of C1Combo)(host, "cboAssignCategory")
        ' The category list holds '(none)' followed by the categories available to the page.
        Assert.Equal({"(none)", "Not saved", "Saved", "Business"}, Items(category))

        status.Text = "Successfully"
        category.Text = "Saved"
        Click(host, "cmdApply")
        status.Text = "Unsuccessfully"
        ' No category has been chosen for the unsuccessful status yet, so the box is cleared when
        ' that status is selected.
        Assert.Equal("", category.Text)
        category.Text = "Not saved"
        Click(host, "cmdApply")
        ' PrintStatusSuccess holds the status that was last selected, not a flag.
        Assert.Equal({"Unsuccessfully", "Saved", "Not saved"}, {Setting("PrintStatusSuccess"), Setting("PrintSuccessCategory"), Setting("PrintFailureCategory")})
        status.Text = "Successfully"
        ' Returning to the successful status brings back the category applied for it earlier.
        Assert.Equal("Saved", category.Text)

        host.Close()
        Dim again = OpenHost()
        Assert.Equal("Unsuccessfully", Find(Of C1Combo)(again, "cboPrintEmailStatus").Text)
        Assert.Equal("Not saved", Find(Of C1Combo)(again, "cboAssignCategory").Text)
        Assert.Empty(Answers.Unexpected)
    End Sub

    <Fact>
    Public Sub PdfGenerationAndPostProcessingChoicesAreStoredAndLoaded()
        Dim host = OpenHost()
        Find(Of C1Combo)(host, "cboCompressionLevel").Text = "Best"
        Find(Of C1Combo)(host, "cboPDFVersion").Text = "v1.5"
        Find(Of C1Combo)(host, "cboIncludeEmailPosition").Text = "after"
        Find(Of RadioButton)(host, "optPaperSizeA4").Checked = True
        Find(Of RadioButton)(host, "optPostProcessMarkAsRead").Checked = True
        ' Inverts each box, so the test works whatever state the box had when the page opened.
        For Each box As String In {"chkPageNumbersWanted", "chkRemoveEmailHeader", "chkAccountNameWanted", "chkRawAttachmentsAlwaysWanted", "chkIncludeMailboxName"}
            Check(host, box, Not Find(Of CheckBox)(host, box).Checked)
        Next
        Click(host, "cmdApply")

        ' The A4 option is stored as 7, and the mark-as-read option gives a PostProcess of 0.
        Assert.Equal({"Best", "v1.5", "after", "7", "0"},
                     {Setting("CompressionLevel"), Setting("PDFVersion"), Setting("IncludeEmailPosition"), Setting("PaperSize"), Setting("PostProcess")})
        host.Close()
        Dim again = OpenHost()
        Assert.Equal({"Best", "v1.5", "after"},
                     {Find(Of C1Combo)(again, "cboCompressionLevel").Text, Find(Of C1Combo)(again, "cboPDFVersion").Text, Find(Of C1Combo)(again, "cboIncludeEmailPosition").Text})
        Assert.True(Find(Of RadioButton)(again, "optPaperSizeA4").Checked)
        Assert.True(Find(Of RadioButton)(again, "optPostProcessMarkAsRead").Checked)
        ' After the inversion, the first four boxes read as checked and the mailbox-name box as
        ' unchecked.
        Assert.Equal({True, True, True, True, False},
                     {"chkPageNumbersWanted", "chkRemoveEmailHeader", "chkAccountNameWanted", "chkRawAttachmentsAlwaysWanted", "chkIncludeMailboxName"}.Select(Function(box) Find(Of CheckBox)(again, box).Checked))
        Assert.Empty(Answers.Unexpected)
    End Sub

    ''' <summary>
    ''' Covers the host messages: ResetHelpText lets help text be shown again,
    ''' ModuleConfiguredCorrectly answers 'yes' or 'ok' depending on the stored save path, and the
    ''' PropPageEnabled setting overrides disabling the page.
    ''' </summary>
    <Fact>
    Public Sub HostCallsResetTheHelpAnswerTheConfigurationAndEnableThePage()
        Dim host = OpenHost()
        MovePointerOver(host, "chkImitate")
        Assert.Equal("Save the PDF files in folders named after the email's Outlook folders.", HotHelp(host))
        Find(Of Label)(host, "lblHotHelp").Text = ""
        ' Help for a control is not sent again while the pointer stays on that same control, so
        ' the cleared label stays empty.
        MovePointerOver(host, "chkImitate")
        Assert.Equal("", HotHelp(host))
        ' Resetting the help state lets the same control show its help once more.
        host.Page.SendPropMessage("ResetHelpText", "")
        MovePointerOver(host, "chkImitate")
        Assert.StartsWith("Save the PDF files in folders", HotHelp(host))

        Assert.Equal("yes", host.Page.SendPropMessage("ModuleConfiguredCorrectly", ""))
        DeleteSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "SavePath")
        ' Once SavePath is removed, the answer changes from 'yes' to 'ok'.
        Assert.Equal("ok", host.Page.SendPropMessage("ModuleConfiguredCorrectly", ""))

        Dim tabs = Find(Of C1DockingTab)(host, "vsIndexTab1")
        host.Page.Enabled = False
        Assert.False(tabs.Enabled)
        ' With PropPageEnabled set to True, disabling the page leaves its tabs enabled.
        Setting("PropPageEnabled") = "True"
        host.Page.Enabled = False
        Assert.True(tabs.Enabled)
        Assert.Empty(Answers.Unexpected)
    End Sub

    ''' <summary>
    ''' Covers plain controls as well as the frames, checking the start of the help text each one
    ''' sends to the host.
    ''' </summary>
    <Fact>
    Public Sub MovingThePointerOverAControlSendsItsHelpToTheHost()
        Dim host = OpenHost()
        Dim expected As New Dictionary(Of String, String) From {
            {"chkAutomatic", "When checked, Save As PDF saves each new email"},
            {"cmdSaveFolder", "Browse for the folder where the PDF files are saved."},
            {"frmWhenToSave", "Choose when the emails are saved as PDF files"},
            {"frmFilteringRules", "Decide which emails are saved"},
            {"frameSaveOptions", "Choose how the PDF files are named and placed"}}
        For Each control As KeyValuePair(Of String, String) In expected
            MovePointerOver(host, control.Key)
            Assert.StartsWith(control.Value, HotHelp(host))
        Next
        Assert.Empty(Answers.Unexpected)
    End Sub

End Class
