' Gives the UC1 user control its localized captions, a category picker filled from Outlook, and a
' folder chooser for saved attachments. Captions come from m_langStrings by fixed numeric index
' through YSUtil_GetHelpForControl. LoadCategories fills cboAssignCategory from the host's Outlook
' categories, then restores the print status and the category saved for it. The status handler
' re-reads the same "SaveAsPDF" registry keys, PrintSuccessCategory and PrintFailureCategory,
' whenever the status changes. Edits to the category or monitor controls call SetDirty, and the
' folder button writes its choice to the registry straight away.
Option Explicit On

Imports ElnetoShared
Imports C1.Win.C1Input
Imports C1.Win.C1Command
Imports C1.Win.C1List
Imports C1.Win.C1SuperTooltip

Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl

    Private Sub SetControlsWithLocalStrings()
        '===================================================================================================================
        '= SetControlsWithLocalStrings
        '= Description: For the currently selected language, set all text on the UI to the respective language
        '= Parameter Info:
        '=   in:  <<none>>
        '=   out: <<none>>
        '= Return Value: None
        '===================================================================================================================

        frmWhenToSave.Text = YSUtil_GetHelpForControl(m_langStrings, 2)
        chkAutomatic.Text = YSUtil_GetHelpForControl(m_langStrings, 4)
        cmdMultiFolders.Text = YSUtil_GetHelpForControl(m_langStrings, 7)
        cmdSingleFolder.Text = YSUtil_GetHelpForControl(m_langStrings, 9)
        chkEnableHotkey.Text = YSUtil_GetHelpForControl(m_langStrings, 13)
        lblHotkey.Text = YSUtil_GetHelpForControl(m_langStrings, 15)
        cmdChooseHotkeys.Text = YSUtil_GetHelpForControl(m_langStrings, 17)

        frmFilteringRules.Text = YSUtil_GetHelpForControl(m_langStrings, 22)
        optFilteringRuleSaveAll.Text = YSUtil_GetHelpForControl(m_langStrings, 24)
        optFilteringRuleSaveOnly.Text = YSUtil_GetHelpForControl(m_langStrings, 26)
        ' Assigning Text to these text boxes replaces whatever they held, so running this after
        ' settings are loaded overwrites their contents with the localized strings.
        txtSaveByFrom.Text = YSUtil_GetHelpForControl(m_langStrings, 27)
        chkSaveByFrom.Text = YSUtil_GetHelpForControl(m_langStrings, 29)
        txtSaveByBody.Text = YSUtil_GetHelpForControl(m_langStrings, 30)
        chkSaveByBody.Text = YSUtil_GetHelpForControl(m_langStrings, 32)
        chkSaveBySubject.Text = YSUtil_GetHelpForControl(m_langStrings, 34)
        txtSaveBySubject.Text = YSUtil_GetHelpForControl(m_langStrings, 35)
        txtSaveFolder.Text = YSUtil_GetHelpForControl(m_langStrings, 39)
        Label1.Text = YSUtil_GetHelpForControl(m_langStrings, 51)
        optPostProcessMarkAsRead.Text = YSUtil_GetHelpForControl(m_langStrings, 53)
        optPostProcessMarkAsUnread.Text = YSUtil_GetHelpForControl(m_langStrings, 55)
        optPostProcessDelete.Text = YSUtil_GetHelpForControl(m_langStrings, 57)
        chkPromptToSave.Text = YSUtil_GetHelpForControl(m_langStrings, 63)
        chkImitate.Text = YSUtil_GetHelpForControl(m_langStrings, 65)
        chkAutomaticRename.Text = YSUtil_GetHelpForControl(m_langStrings, 67)
        cmdProcessNow2.Text = YSUtil_GetHelpForControl(m_langStrings, 82)
        cmdAdvancedFilters.Text = YSUtil_GetHelpForControl(m_langStrings, 240)

        frmWhatToSaveAsPDF.Text = YSUtil_GetHelpForControl(m_langStrings, 241)
        chkSaveAllAsOneWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 242)
        chkSaveEmailWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 243)
        Label2.Text = YSUtil_GetHelpForControl(m_langStrings, 244)
        chkSaveAttachmentsWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 245)
        chkIncludeEmailWithAttachments.Text = YSUtil_GetHelpForControl(m_langStrings, 246)
        lblIncludeEmailWithAttachments.Text = YSUtil_GetHelpForControl(m_langStrings, 247)
        frameSaveOptions.Text = YSUtil_GetHelpForControl(m_langStrings, 248)
        ' chkAutomaticRename, chkImitate and chkPromptToSave were already set above from indices
        ' 67, 65 and 63. These later assignments from 249, 251 and 253 are the ones that stay in
        ' effect.
        chkAutomaticRename.Text = YSUtil_GetHelpForControl(m_langStrings, 249)
        cmdRenameOptions.Text = YSUtil_GetHelpForControl(m_langStrings, 250)
        chkImitate.Text = YSUtil_GetHelpForControl(m_langStrings, 251)
        chkIncludeMailboxName.Text = YSUtil_GetHelpForControl(m_langStrings, 252)
        chkPromptToSave.Text = YSUtil_GetHelpForControl(m_langStrings, 253)
        chkPrintWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 254)
        grpPDFGenerationOptions.Text = YSUtil_GetHelpForControl(m_langStrings, 255)
        C1SuperLabel1.Text = YSUtil_GetHelpForControl(m_langStrings, 256)
        C1SuperLabel2.Text = YSUtil_GetHelpForControl(m_langStrings, 257)
        chkRemoveEmailHeader.Text = YSUtil_GetHelpForControl(m_langStrings, 258)
        chkPageNumbersWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 259)
        chkAccountNameWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 260)
        optPaperSizeLetter.Text = YSUtil_GetHelpForControl(m_langStrings, 261)
        optPaperSizeA4.Text = YSUtil_GetHelpForControl(m_langStrings, 262)
        chkRawAttachmentsAlwaysWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 263)
        chkExecute.Text = YSUtil_GetHelpForControl(m_langStrings, 264)
        grpBatchMode.Text = YSUtil_GetHelpForControl(m_langStrings, 265)
        lblSaveAlreadyReceivedEmails.Text = YSUtil_GetHelpForControl(m_langStrings, 266)
        grpExceptions.Text = YSUtil_GetHelpForControl(m_langStrings, 267)
        lblExceptionInstructions.Text = YSUtil_GetHelpForControl(m_langStrings, 268)
        chkExceptionMoveWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 269)
        cmdExceptionChooseFolder.Text = YSUtil_GetHelpForControl(m_langStrings, 270)
        chkExceptionSuppressWarningsWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 272)
        chkExceptionsSuppressSuccessPromptsWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 273)
        chkIncludeFailedAttachments.Text = YSUtil_GetHelpForControl(m_langStrings, 274)

        ' Captions are matched by index, not by page name. C1DockingTabPage4 takes 277 and
        ' C1DockingTabPage3 takes 278.
        C1DockingTabPage1.Text = YSUtil_GetHelpForControl(m_langStrings, 275)
        C1DockingTabPage2.Text = YSUtil_GetHelpForControl(m_langStrings, 276)
        C1DockingTabPage4.Text = YSUtil_GetHelpForControl(m_langStrings, 277)
        C1DockingTabPage3.Text = YSUtil_GetHelpForControl(m_langStrings, 278)

    End Sub

    Private Sub LoadCategories()

        Dim olApplication As Microsoft.Office.Interop.Outlook.Application
        Dim olNamespace As Microsoft.Office.Interop.Outlook.NameSpace
        Dim olCategories As Microsoft.Office.Interop.Outlook.Categories
        Dim cntr As Integer

        ' The flag is True only while this method runs. The category and status TextChanged
        ' handlers in this file do not test it, so the assignments below still reach their code.
        m_initializing = True

        ' AddItem mode is required for the AddItem calls below. Clearing first stops a repeated
        ' call from duplicating the list.
        cboAssignCategory.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        cboAssignCategory.ExtendRightColumn = True
        cboAssignCategory.ClearItems()

        ' With no host the list stays empty, without even the "(none)" entry, but the saved status
        ' and category below are still applied as text.
        If Not m_host Is Nothing Then

            olApplication = m_host.OutlookApplication
            olNamespace = olApplication.GetNamespace("MAPI")
            olCategories = olNamespace.Categories

            ' "(none)" goes first so it matches the default that LoadCategories uses when no
            ' category was saved for the current status.
            cboAssignCategory.AddItem("(none)")
            ' Outlook collections are 1-based and the loop runs backwards. With Count = 3 it adds
            ' items 3, 2 and 1, so the list shows "(none)" followed by the categories in reverse
            ' of Outlook's order. A Count of 0 skips the loop.
            For cntr = olCategories.Count To 1 Step -1
                cboAssignCategory.AddItem(olCategories(cntr).Name)
            Next

            ' Setting these to Nothing only drops the .NET references. The COM objects, including
            ' each per-item category read in the loop, are freed when the runtime collects them.
            olCategories = Nothing
            olNamespace = Nothing
            olApplication = Nothing

        End If

        ' Set Assign Category based off of Print Status
        cboPrintEmailStatus.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PrintStatusSuccess", "")
        ' Assigning the status text can raise cboPrintEmailStatus_TextChanged, which loads the
        ' category with an empty default. This block then loads it again with "(none)" as the
        ' default. Any status other than the two literals leaves the category text untouched.
        If cboPrintEmailStatus.Text = "Successfully" Then
            cboAssignCategory.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PrintSuccessCategory", "(none)")
        ElseIf cboPrintEmailStatus.Text = "Unsuccessfully" Then
            cboAssignCategory.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PrintFailureCategory", "(none)")
        End If

        m_initializing = False

    End Sub


    ''' <summary>
    ''' This mirrors the lookup in LoadCategories but defaults to "". If the user switches to
    ''' "Unsuccessfully" and PrintFailureCategory was never saved, the category box goes blank
    ''' instead of showing "(none)".
    ''' </summary>
    Private Sub cboPrintEmailStatus_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles _
        cboPrintEmailStatus.TextChanged
        ' fill the Assign Category combo box with the proper category text based on the selected print status.

        If cboPrintEmailStatus.Text = "Successfully" Then
            cboAssignCategory.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PrintSuccessCategory", "")
        ElseIf cboPrintEmailStatus.Text = "Unsuccessfully" Then
            cboAssignCategory.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PrintFailureCategory", "")
        End If

    End Sub

    ''' <summary>
    ''' Typed text and list selections both lead to SetDirty, and one selection may raise this event
    ''' and SelectedValueChanged together. Programmatic assignments from LoadCategories and the
    ''' status handler also land here.
    ''' </summary>
    Private Sub cboAssignCategory_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles _
    cboAssignCategory.TextChanged
        SetDirty()
    End Sub

    Private Sub cboAssignCategory_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles _
    cboAssignCategory.SelectedValueChanged
        SetDirty()
    End Sub

    Private Sub chkAutomaticallyMonitor_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
        chkAutomaticallyMonitor.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkAutomaticallyMonitor_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _
        chkAutomaticallyMonitor.MouseMove
        ' Passes the control's Name, not the control itself, to the shared hover handler.
        Call HandleMouseMove(chkAutomaticallyMonitor.Name)
    End Sub

    Private Sub cmdAttachmentsSaveFolder_Click(sender As System.Object, e As System.EventArgs) Handles _
    cmdAttachmentsSaveFolder.Click
        ' Any runtime error in the steps below jumps to ErrorHandler, which shows a message box
        ' and leaves the sub.
        On Error GoTo ErrorHandler

        Dim sChosenFolder As String
        Dim hwndMessageBoxParent As Integer   ' a handle to the window that will be the owner of any dialog that may be displayed
        Dim sPrefFolder As String

        ' The last chosen attachments folder is the starting point. If none was ever stored, the
        ' app data folder from YSUtil_GetAppDataFolder(False) is used.
        sPrefFolder = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "AttachmentsSavePath", YSUtil_GetAppDataFolder(False))

        SaveAsPDF.SaveAsPDFShared.GlobalShared.WriteToLog("cmdSaveFolder", "SaveMRUAttatchmentsFolder: " & sPrefFolder)

        ' The active window becomes the owner of the folder dialog and of any message box it
        ' shows.
        hwndMessageBoxParent = GetActiveWindow()

        sChosenFolder = YSUtil_ChooseFolder_Display(hwndMessageBoxParent, _
                                                    YSUtil_GetHelpForControl(m_langStrings, 193), _
                                                    True, _
                                                    sPrefFolder)

        ' An empty result is treated as no choice: the text box and the stored path both keep
        ' their previous values.
        If sChosenFolder <> "" Then
            'Save the folder location
            txtAttachmentsSaveFolder.Text = sChosenFolder

            ' The path is written to the registry at once, whether or not the control's other
            ' settings are later saved, so the next click starts from here.
            SaveSetting(YSUtil_GetAppTitle, "SaveAsPDF", "AttachmentsSavePath", sChosenFolder)
        End If

        Exit Sub

ErrorHandler:
        ' Err.Description carries the failing call's message, and the caption passed as the third
        ' argument labels the handler where it happened.
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDF.cmdSaveAttachmentsFolder_Click")
        Exit Sub

    End Sub

End Class
