Partial Class UC1
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents vsIndexTab1 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents frmFilteringRules As System.Windows.Forms.GroupBox
    Friend WithEvents frmWhenToSave As System.Windows.Forms.GroupBox
    Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents frameSaveOptions As System.Windows.Forms.GroupBox
    Friend WithEvents C1DockingTabPage4 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents grpBatchMode As System.Windows.Forms.GroupBox
    Friend WithEvents cmdProcessNow2 As C1.Win.C1Input.C1Button
    Friend WithEvents lblSaveAlreadyReceivedEmails As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents chkAutomaticRename As System.Windows.Forms.CheckBox
    Friend WithEvents chkImitate As System.Windows.Forms.CheckBox
    Friend WithEvents cmdRenameOptions As C1.Win.C1Input.C1Button
    Friend WithEvents chkAutomatic As System.Windows.Forms.CheckBox
    Friend WithEvents cmdMultiFolders As C1.Win.C1Input.C1Button
    Friend WithEvents cmdSingleFolder As C1.Win.C1Input.C1Button
    Friend WithEvents lstFolderName As C1.Win.C1List.C1List
    Friend WithEvents optFilteringRuleSaveOnly As System.Windows.Forms.RadioButton
    Friend WithEvents optFilteringRuleSaveAll As System.Windows.Forms.RadioButton
    Friend WithEvents txtSaveByFrom As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtSaveByBody As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtSaveBySubject As C1.Win.C1Input.C1TextBox
    Friend WithEvents chkSaveByFrom As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveByBody As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveBySubject As System.Windows.Forms.CheckBox
    Friend WithEvents lblHotkey As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cmdChooseHotkeys As C1.Win.C1Input.C1Button
    Friend WithEvents chkEnableHotkey As System.Windows.Forms.CheckBox
    Friend WithEvents optFilteringRuleSaveUsingMultipleFilters As System.Windows.Forms.RadioButton
    Friend WithEvents cmdAdvancedFilters As C1.Win.C1Input.C1Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkPrintWanted As System.Windows.Forms.CheckBox
    Friend WithEvents frmWhatToSaveAsPDF As System.Windows.Forms.GroupBox
    Friend WithEvents chkSaveAllAsOneWanted As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveEmailWanted As System.Windows.Forms.CheckBox
    Friend WithEvents optPostProcessDelete As System.Windows.Forms.RadioButton
    Friend WithEvents optPostProcessMarkAsUnread As System.Windows.Forms.RadioButton
    Friend WithEvents optPostProcessMarkAsRead As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As C1.Win.C1SuperTooltip.C1SuperLabel
End Class
