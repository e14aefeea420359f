Partial Class UC1
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents grpPDFGenerationOptions As System.Windows.Forms.GroupBox
    Friend WithEvents cboCompressionLevel As C1.Win.C1List.C1Combo
    Friend WithEvents C1SuperLabel2 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cboPDFVersion As C1.Win.C1List.C1Combo
    Friend WithEvents C1SuperLabel1 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents C1DockingTabPage3 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents chkAccountNameWanted As System.Windows.Forms.CheckBox
    Friend WithEvents chkRawAttachmentsAlwaysWanted As System.Windows.Forms.CheckBox
    Friend WithEvents grpExceptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkIncludeFailedAttachments As System.Windows.Forms.CheckBox
    Friend WithEvents chkExceptionsSuppressSuccessPromptsWanted As System.Windows.Forms.CheckBox
    Friend WithEvents chkExceptionSuppressWarningsWanted As System.Windows.Forms.CheckBox
    Friend WithEvents txtExceptionMoveFolder As C1.Win.C1Input.C1TextBox
    Friend WithEvents cmdExceptionChooseFolder As C1.Win.C1Input.C1Button
    Friend WithEvents chkExceptionMoveWanted As System.Windows.Forms.CheckBox
    Friend WithEvents lblExceptionInstructions As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents chkIncludeMailboxName As System.Windows.Forms.CheckBox
    Friend WithEvents cmdExecuteBrowseForProgram As C1.Win.C1Input.C1Button
    Friend WithEvents txtExecuteCommandLine As C1.Win.C1Input.C1TextBox
    Friend WithEvents chkExecute As System.Windows.Forms.CheckBox
    Friend WithEvents chkPageNumbersWanted As System.Windows.Forms.CheckBox
    Friend WithEvents optPaperSizeA4 As System.Windows.Forms.RadioButton
    Friend WithEvents optPaperSizeLetter As System.Windows.Forms.RadioButton
    Friend WithEvents chkRemoveEmailHeader As System.Windows.Forms.CheckBox
    Friend WithEvents cboDOSCommands As C1.Win.C1List.C1Combo
    Friend WithEvents txtDOSDestinationPath As C1.Win.C1Input.C1TextBox
    Friend WithEvents cmdBrowseForDOSCommand As C1.Win.C1Input.C1Button
    Friend WithEvents optDOSCommand As System.Windows.Forms.RadioButton
    Friend WithEvents optManualCommand As System.Windows.Forms.RadioButton
    Friend WithEvents grpExecuteProgramOptions As System.Windows.Forms.GroupBox
    Friend WithEvents frmCategorizeEmails As System.Windows.Forms.GroupBox
    Friend WithEvents cboPrintEmailStatus As C1.Win.C1List.C1Combo
    Friend WithEvents C1SuperLabel3 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents C1SuperLabel4 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents C1SuperLabel5 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cboAssignCategory As C1.Win.C1List.C1Combo
    Friend WithEvents chkAutomaticallyMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents chkPromptToSave As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxAttachments As System.Windows.Forms.GroupBox
    Friend WithEvents lblIncludeEmailWithAttachments As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cboIncludeEmailPosition As C1.Win.C1List.C1Combo
    Friend WithEvents chkIncludeEmailWithAttachments As System.Windows.Forms.CheckBox
    Friend WithEvents chkPromptToSaveAttachments As System.Windows.Forms.CheckBox
End Class
