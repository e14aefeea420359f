Option Strict Off
Option Explicit On

Imports C1.Win.C1List


Imports ElnetoShared.CYSUtil
Imports SaveAsPDF

Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds m_helpTexts, which maps each control's Name to its localized help text.
    ''' HandleMouseMove later looks the text up with YSUtil_GetHelpForControl(m_helpTexts, name).
    ''' The texts are read from m_langStrings when this runs, so hovering finds nothing until this
    ''' has run. Later changes to m_langStrings show only after it runs again.
    ''' </summary>
    Private Sub LoadHelpText()
        ' Any error jumps to ErrHandler and ends the method, so entries after the failing Add are
        ' never added and the dictionary stays partly filled.
        On Error GoTo ErrHandler
        ' currentLine is a block marker, not a source line number. It is set at the start of each
        ' group of Adds, so the error message names the group that failed. Keep the markers
        ' distinct when adding groups.
        Dim currentLine As Integer = 2

        ' A fresh dictionary replaces any earlier one, so calling this again rebuilds every text
        ' instead of failing on keys that already exist.
        m_helpTexts = New Dictionary(Of String, String)
        ' Until this assignment the marker is still 2, so an error report naming 2 can only come
        ' from creating the dictionary.
        currentLine = 40
        ' Keys are control Names, and Dictionary.Add throws on a duplicate key, so each control
        ' can be registered only once. The MouseMove handlers also read .Name, so renaming a
        ' control in the designer changes its key in both places together.
        m_helpTexts.Add(frmWhenToSave.Name, YSUtil_GetHelpForControl(m_langStrings, 200))
        ' This text joins two localized pieces with the untranslated literal "Save As PDF" between
        ' them. The strings for 201 and 202 must read correctly around that literal in every
        ' language.
        m_helpTexts.Add(chkAutomatic.Name, YSUtil_GetHelpForControl(m_langStrings, 201) & "Save As PDF" & YSUtil_GetHelpForControl(m_langStrings, 202))
        m_helpTexts.Add(lstFolderName.Name, YSUtil_GetHelpForControl(m_langStrings, 203))
        ' Ids inside a group are not consecutive. Each number is looked up on its own in
        ' m_langStrings, so this group mixes 200 to 203 with 6 and 8.
        m_helpTexts.Add(cmdMultiFolders.Name, YSUtil_GetHelpForControl(m_langStrings, 6))
        m_helpTexts.Add(cmdSingleFolder.Name, YSUtil_GetHelpForControl(m_langStrings, 8))

        ' Markers grow with gaps (40, 42, 60 and so on), so a reported value names a group and
        ' says nothing about how many Adds ran.
        currentLine = 42
        m_helpTexts.Add(chkEnableHotkey.Name, YSUtil_GetHelpForControl(m_langStrings, 204))
        ' The key is the label's Name, not its Text, so the help stays attached when LoadValues
        ' replaces the label text with the stored hotkey.
        m_helpTexts.Add(lblHotkey.Name, YSUtil_GetHelpForControl(m_langStrings, 205))
        m_helpTexts.Add(cmdChooseHotkeys.Name, YSUtil_GetHelpForControl(m_langStrings, 206))

        currentLine = 44

        currentLine = 60
        ' The frame gets its own key as well as each child, because pointer events over a child go
        ' to the child. The frame's text shows only over its bare surface.
        m_helpTexts.Add(frmFilteringRules.Name, YSUtil_GetHelpForControl(m_langStrings, 21))
        m_helpTexts.Add(optFilteringRuleSaveAll.Name, YSUtil_GetHelpForControl(m_langStrings, 207))
        m_helpTexts.Add(optFilteringRuleSaveOnly.Name, YSUtil_GetHelpForControl(m_langStrings, 208))
        ' Each text box and its check box get separate keys, since each control's MouseMove passes
        ' its own Name. A control left out here has no entry for HandleMouseMove to find.
        m_helpTexts.Add(txtSaveByFrom.Name, YSUtil_GetHelpForControl(m_langStrings, 209))
        m_helpTexts.Add(chkSaveByFrom.Name, YSUtil_GetHelpForControl(m_langStrings, 210))
        m_helpTexts.Add(txtSaveByBody.Name, YSUtil_GetHelpForControl(m_langStrings, 211))
        m_helpTexts.Add(chkSaveByBody.Name, YSUtil_GetHelpForControl(m_langStrings, 212))
        m_helpTexts.Add(txtSaveBySubject.Name, YSUtil_GetHelpForControl(m_langStrings, 213))
        m_helpTexts.Add(chkSaveBySubject.Name, YSUtil_GetHelpForControl(m_langStrings, 214))

        ' A report naming 70 means one of these four Adds, or a lookup inside them, failed.
        currentLine = 70
        m_helpTexts.Add(txtSaveFolder.Name, YSUtil_GetHelpForControl(m_langStrings, 216))
        m_helpTexts.Add(cmdSaveFolder.Name, YSUtil_GetHelpForControl(m_langStrings, 217))
        m_helpTexts.Add(txtAttachmentsSaveFolder.Name, YSUtil_GetHelpForControl(m_langStrings, 290))
        m_helpTexts.Add(cmdAttachmentsSaveFolder.Name, YSUtil_GetHelpForControl(m_langStrings, 291))

        ' Marker 80 covers the output choices. frmWhatToSaveAsPDF's entry is reached through its
        ' Enter handler, and the three check boxes through MouseMove.
        currentLine = 80
        m_helpTexts.Add(frmWhatToSaveAsPDF.Name, YSUtil_GetHelpForControl(m_langStrings, 218))
        m_helpTexts.Add(chkSaveAllAsOneWanted.Name, YSUtil_GetHelpForControl(m_langStrings, 219))
        m_helpTexts.Add(chkSaveEmailWanted.Name, YSUtil_GetHelpForControl(m_langStrings, 220))
        m_helpTexts.Add(chkSaveAttachmentsWanted.Name, YSUtil_GetHelpForControl(m_langStrings, 221))

        currentLine = 90
        m_helpTexts.Add(frameSaveOptions.Name, YSUtil_GetHelpForControl(m_langStrings, 222))
        ' The state of these check boxes comes from settings in LoadValues. Their help text is the
        ' same whatever that state is, since only the Name decides the key.
        m_helpTexts.Add(chkAutomaticRename.Name, YSUtil_GetHelpForControl(m_langStrings, 223))
        m_helpTexts.Add(chkImitate.Name, YSUtil_GetHelpForControl(m_langStrings, 224))
        m_helpTexts.Add(chkPromptToSave.Name, YSUtil_GetHelpForControl(m_langStrings, 225))
        m_helpTexts.Add(chkPromptToSaveAttachments.Name, YSUtil_GetHelpForControl(m_langStrings, 292))

        currentLine = 100
        m_helpTexts.Add(Label1.Name, YSUtil_GetHelpForControl(m_langStrings, 50))
        ' LoadValues checks one of these three options from the PostProcess setting: "0" gives
        ' read, "2" gives delete, and anything else gives unread. The help for each stays fixed by
        ' Name.
        m_helpTexts.Add(optPostProcessMarkAsRead.Name, YSUtil_GetHelpForControl(m_langStrings, 52))
        m_helpTexts.Add(optPostProcessMarkAsUnread.Name, YSUtil_GetHelpForControl(m_langStrings, 54))
        m_helpTexts.Add(optPostProcessDelete.Name, YSUtil_GetHelpForControl(m_langStrings, 226))

        currentLine = 120
        m_helpTexts.Add(chkExecute.Name, YSUtil_GetHelpForControl(m_langStrings, 227))
        ' LoadValues disables this text box and the browse button when chkExecute is Unchecked. A
        ' disabled control gets no MouseMove, so their help shows only while chkExecute is not
        ' Unchecked.
        m_helpTexts.Add(txtExecuteCommandLine.Name, YSUtil_GetHelpForControl(m_langStrings, 228))
        m_helpTexts.Add(cmdExecuteBrowseForProgram.Name, YSUtil_GetHelpForControl(m_langStrings, 229))
        m_helpTexts.Add(txtDOSDestinationPath.Name, YSUtil_GetHelpForControl(m_langStrings, 284))
        m_helpTexts.Add(cboDOSCommands.Name, YSUtil_GetHelpForControl(m_langStrings, 285))

        ' Marker 170 covers a single Add, so a report naming 170 points at exactly the
        ' cmdProcessNow2 entry.
        currentLine = 170
        m_helpTexts.Add(cmdProcessNow2.Name, YSUtil_GetHelpForControl(m_langStrings, 81))

        ' Leaving here keeps the success path out of ErrHandler. Without it every completed build
        ' would also show the error box.
        Exit Sub

ErrHandler:
        ' The message reports the block marker, not the exact statement, so any Add in that group
        ' may be the one that raised Err.Description.
        YSUtil_MsgBox("Error occurred at line " & currentLine & ".  Reason: " & Err.Description, MsgBoxResult.Ok, "SaveAsPDF.LoadHelpText")

    End Sub
    ''' <summary>
    ''' MouseMove on a container such as this frame fires only while the pointer is over the frame
    ''' itself, not over its children, which have their own handlers. Moving between them changes
    ''' the Name passed, and so the help shown.
    ''' </summary>
    Private Sub frmWhenToSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmWhenToSave.MouseMove
        ' theControlName is ByRef and Name is a read-write property, so VB copies the value back
        ' after the call. HandleMouseMove must not assign that parameter, or the control would be
        ' renamed.
        Me.HandleMouseMove(frmWhenToSave.Name)
    End Sub
    ''' <summary>
    ''' Each handler passes its own control's Name, the same key LoadHelpText registered for it.
    ''' MouseMove fires again and again while the pointer moves, so HandleMouseMove is called many
    ''' times during one hover.
    ''' </summary>
    Private Sub chkAutomatic_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkAutomatic.MouseMove
        Me.HandleMouseMove(chkAutomatic.Name)
    End Sub
    Private Sub lstFolderName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstFolderName.MouseMove
        ' HandleMouseMove sends only when the Name differs from m_lastHotHelp. Moving from
        ' chkAutomatic onto this list sends lstFolderName's text once. Further moves over the list
        ' send nothing until another control, an empty name or ResetHelpText clears or changes the
        ' cache.
        Me.HandleMouseMove(lstFolderName.Name)
    End Sub
    Private Sub cmdMultiFolders_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdMultiFolders.MouseMove
        Me.HandleMouseMove(cmdMultiFolders.Name)
    End Sub
    Private Sub cmdSingleFolder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdSingleFolder.MouseMove
        Me.HandleMouseMove(cmdSingleFolder.Name)
    End Sub
    Private Sub chkEnableHotkey_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkEnableHotkey.MouseMove
        ' The check box and lblHotkey are separate keys, so moving from the check box onto the
        ' label sends the label's text (id 205) as a new message.
        Me.HandleMouseMove(chkEnableHotkey.Name)
    End Sub
    Private Sub lblHotkey_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblHotkey.MouseMove
        Me.HandleMouseMove(lblHotkey.Name)
    End Sub
    Private Sub cmdChooseHotkeys_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdChooseHotkeys.MouseMove
        Me.HandleMouseMove(cmdChooseHotkeys.Name)
    End Sub
    Private Sub optFilteringRuleSaveAll_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optFilteringRuleSaveAll.MouseMove
        Me.HandleMouseMove(optFilteringRuleSaveAll.Name)
    End Sub
    Private Sub optFilteringRuleSaveOnly_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optFilteringRuleSaveOnly.MouseMove
        Me.HandleMouseMove(optFilteringRuleSaveOnly.Name)
    End Sub
    Private Sub txtSaveByFrom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByFrom.MouseMove
        Me.HandleMouseMove(txtSaveByFrom.Name)
    End Sub
    Private Sub chkSaveByFrom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByFrom.MouseMove
        Me.HandleMouseMove(chkSaveByFrom.Name)
    End Sub
    Private Sub txtSaveByBody_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByBody.MouseMove
        Me.HandleMouseMove(txtSaveByBody.Name)
    End Sub
    Private Sub chkSaveByBody_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByBody.MouseMove
        Me.HandleMouseMove(chkSaveByBody.Name)
    End Sub
    Private Sub chkSaveBySubject_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveBySubject.MouseMove
        Me.HandleMouseMove(chkSaveBySubject.Name)
    End Sub
    Private Sub txtSaveBySubject_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveBySubject.MouseMove
        Me.HandleMouseMove(txtSaveBySubject.Name)
    End Sub
    ''' <summary>
    ''' Moving from optFilteringRuleSaveAll back onto the frame's surface passes a different Name,
    ''' so the frame's own text (id 21) is sent again.
    ''' </summary>
    Private Sub frmFilteringRules_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmFilteringRules.MouseMove
        Me.HandleMouseMove(frmFilteringRules.Name)
    End Sub
    ''' <summary>
    ''' Enter fires when focus moves into this group box, not when the pointer passes over it. Its
    ''' help therefore appears on keyboard or click focus, not on hover.
    ''' </summary>
    Private Sub frmWhatToSaveAsPDF_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frmWhatToSaveAsPDF.Enter
        ' This call goes through the same cache as the MouseMove handlers. Entering the group
        ' twice in a row, with no other control hovered between, sends its help only once.
        Me.HandleMouseMove(frmWhatToSaveAsPDF.Name)
    End Sub
    Private Sub chkSaveAllAsOneWanted_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveAllAsOneWanted.MouseMove
        Me.HandleMouseMove(chkSaveAllAsOneWanted.Name)
    End Sub
    Private Sub chkSaveEmailWanted_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveEmailWanted.MouseMove
        Me.HandleMouseMove(chkSaveEmailWanted.Name)
    End Sub
    Private Sub chkSaveAttachmentsWanted_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveAttachmentsWanted.MouseMove
        Me.HandleMouseMove(chkSaveAttachmentsWanted.Name)
    End Sub
    Private Sub txtSaveFolder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveFolder.MouseMove
        Me.HandleMouseMove(txtSaveFolder.Name)
    End Sub
    ''' <summary>
    ''' Every SetHotHelp call also carries m_errorState. If RefreshErrorState last chose the missing
    ''' attachments location message, hovering here shows that message together with this box's
    ''' help.
    ''' </summary>
    Private Sub txtAttachmentsSaveFolder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtAttachmentsSaveFolder.MouseMove
        Me.HandleMouseMove(txtAttachmentsSaveFolder.Name)
    End Sub

    Private Sub cmdSaveFolder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdSaveFolder.MouseMove
        Me.HandleMouseMove(cmdSaveFolder.Name)
    End Sub
    Private Sub frameSaveOptions_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frameSaveOptions.MouseMove
        Me.HandleMouseMove(frameSaveOptions.Name)
    End Sub
    Private Sub chkAutomaticRename_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkAutomaticRename.MouseMove
        Me.HandleMouseMove(chkAutomaticRename.Name)
    End Sub
    Private Sub chkImitate_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkImitate.MouseMove
        Me.HandleMouseMove(chkImitate.Name)
    End Sub
    Private Sub chkPromptToSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkPromptToSave.MouseMove
        Me.HandleMouseMove(chkPromptToSave.Name)
    End Sub
    Private Sub chkPromptToSaveAttachments_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkPromptToSaveAttachments.MouseMove
        Me.HandleMouseMove(chkPromptToSaveAttachments.Name)
    End Sub
    ''' <summary>
    ''' Label1 is registered under its Name with text 50, which this handler passes. Labels raise
    ''' MouseMove like other controls, so plain text on the page can carry help.
    ''' </summary>
    Private Sub Label1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        Me.HandleMouseMove(Label1.Name)
    End Sub
    Private Sub optPostProcessDelete_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optPostProcessDelete.MouseMove
        Me.HandleMouseMove(optPostProcessDelete.Name)
    End Sub
    Private Sub optPostProcessMarkAsUnread_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optPostProcessMarkAsUnread.MouseMove
        Me.HandleMouseMove(optPostProcessMarkAsUnread.Name)
    End Sub
    Private Sub optPostProcessMarkAsRead_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optPostProcessMarkAsRead.MouseMove
        Me.HandleMouseMove(optPostProcessMarkAsRead.Name)
    End Sub
    Private Sub chkExecute_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkExecute.MouseMove
        Me.HandleMouseMove(chkExecute.Name)
    End Sub
    Private Sub txtExecuteCommandLine_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtExecuteCommandLine.MouseMove
        Me.HandleMouseMove(txtExecuteCommandLine.Name)
    End Sub
    Private Sub cmdExecuteBrowseForProgram_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdExecuteBrowseForProgram.MouseMove
        Me.HandleMouseMove(cmdExecuteBrowseForProgram.Name)
    End Sub
    ''' <summary>
    ''' These handlers name their parameters sender and e instead of eventSender and eventArgs. The
    ''' wiring comes from the Handles clause and the signature, so the names do not matter.
    ''' </summary>
    Private Sub txtDOSDestinationPath_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtDOSDestinationPath.MouseMove
        Me.HandleMouseMove(txtDOSDestinationPath.Name)
    End Sub
    Private Sub cboDOSCommands_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles cboDOSCommands.MouseMove
        Me.HandleMouseMove(cboDOSCommands.Name)
    End Sub
    ''' <summary>
    ''' Hovering sends text 81. Clicking the same button runs Apply and then opens the modal
    ''' processing dialog, so its help describes an action that applies the page first.
    ''' </summary>
    Private Sub cmdProcessNow2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdProcessNow2.MouseMove
        Me.HandleMouseMove(cmdProcessNow2.Name)
    End Sub

End Class
