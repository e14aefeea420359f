' Property page that lets a user edit the SaveAsPDF settings and stores them with VB's SaveSetting
' under the application title and the "SaveAsPDF" section. The Load handler applies the theme and
' loads the localized strings and help text. SetHost stores the host object and runs the value and
' list loaders. The change handlers call SetDirty, so the host can read Dirty and later call
' Apply. While loading runs, m_initializing is True, and m_isDirty is reset once loading finishes.
' Apply checks RefreshErrorState first and then writes every control's value back, so
' m_errorState, m_host and the two exception-folder ID fields are shared across these members.
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports ElnetoInterfaceEngine
Imports ElnetoShared
Imports ElnetoShared.CYSUtil


Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl
    Implements IModulePropAPI

#Region "Code Scope: Event Handlers"

    ''' <summary>
    ''' Sets the command line from a single picked file that must exist, with the title and filter
    ''' text taken from the localized string table. Picking C:\Tools\post.exe gives
    ''' "C:\Tools\post.exe %1".
    ''' </summary>
    Private Sub cmdExecuteBrowseForProgram_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExecuteBrowseForProgram.Click
        Dim strFilePath As String
        Dim btnReturned As DialogResult

        strFilePath = ""

        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.DefaultExt = ""
        OpenFileDialog1.Title = YSUtil_GetHelpForControl(m_langStrings, 194)
        OpenFileDialog1.Filter = YSUtil_GetHelpForControl(m_langStrings, 195)
        OpenFileDialog1.CheckFileExists = True
        btnReturned = OpenFileDialog1.ShowDialog()

        If btnReturned = DialogResult.OK Then
            strFilePath = OpenFileDialog1.FileName
        End If

        ' An empty path means the dialog was cancelled, so the text box and the dirty flag are
        ' left as they were.
        If strFilePath <> "" Then
            txtExecuteCommandLine.Text = strFilePath & " %1"
            SetDirty()
        End If
    End Sub

    ''' <summary>
    ''' These change handlers only mark the page dirty, and the values are read from the controls
    ''' when Apply runs.
    ''' </summary>
    Private Sub cboDOSCommands_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDOSCommands.TextChanged
        SetDirty()
    End Sub

    Private Sub txtDOSDestinationPath_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDOSDestinationPath.TextChanged
        SetDirty()
    End Sub

    Private Sub optManualCommand_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optManualCommand.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optDOSCommand_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optDOSCommand.CheckedChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' The folder chooser is parented to the active window. An empty result (cancel) leaves the
    ''' text unchanged. Setting the text raises txtDOSDestinationPath_TextChanged, which marks the
    ''' page dirty.
    ''' </summary>
    Private Sub cmdBrowseForDOSCommand_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseForDOSCommand.Click
        Dim hWnd As Integer
        Dim strDestinationPath As String

        hWnd = GetActiveWindow()

        strDestinationPath = YSUtil_ChooseFolder_Display(hWnd, YSUtil_GetHelpForControl(m_langStrings, 286), True, "")

        If strDestinationPath <> "" Then
            txtDOSDestinationPath.Text = strDestinationPath
        End If
    End Sub

    ''' <summary>
    ''' Keeps the exception folder text box and its chooser button enabled only while the move
    ''' option is checked.
    ''' </summary>
    Private Sub chkExceptionMoveWanted_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkExceptionMoveWanted.CheckedChanged
        SetDirty()

        If chkExceptionMoveWanted.Checked = True Then
            cmdExceptionChooseFolder.Enabled = True
            txtExceptionMoveFolder.Enabled = True
        Else
            cmdExceptionChooseFolder.Enabled = False
            txtExceptionMoveFolder.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Uses the host's Outlook Application to open the MAPI folder picker. The folder's display
    ''' name goes to the text box, and its EntryID and StoreID go to the fields that Apply later
    ''' saves. Cancelling returns Nothing and keeps the previous IDs. Any failure is reported with
    ''' its description and then cleared.
    ''' </summary>
    Private Sub cmdExceptionChooseFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExceptionChooseFolder.Click
        On Error GoTo HandleError

        Dim outlook As Microsoft.Office.Interop.Outlook.Application
        Dim [nameSpace] As Microsoft.Office.Interop.Outlook.NameSpace
        Dim oFolder As Microsoft.Office.Interop.Outlook.MAPIFolder


        outlook = m_host.OutlookApplication
        [nameSpace] = outlook.GetNamespace("MAPI")
        oFolder = [nameSpace].PickFolder

        If Not oFolder Is Nothing Then
            txtExceptionMoveFolder.Text = oFolder.Name
            m_exceptionMoveFolderEntryId = oFolder.EntryID
            m_exceptionMoveFolderStoreId = oFolder.StoreID
        End If

        ' Runs whether or not a folder was picked, so even a cancelled pick marks the page dirty.
        SetDirty()
        Exit Sub

HandleError:
        YSUtil_MsgBox(LocalizeStaticString("Error occurred.  Reason: ") & Err.Description, MsgBoxResult.Ok, "SaveAsPDF.cmdExceptionChooseFolder_Click")
        Err.Clear()
    End Sub

    Private Sub chkExceptionSuppressWarningsWanted_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkExceptionSuppressWarningsWanted.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkExceptionsSuppressSuccessPromptsWanted_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkExceptionsSuppressSuccessPromptsWanted.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkIncludeFailedAttachments_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkIncludeFailedAttachments.CheckedChanged
        SetDirty()
    End Sub


#End Region


#Region "Code Scope: Class Methods"

    ''' <summary>
    ''' Runs on Load. m_initializing is held True while the theme, the tab selection, the language
    ''' strings and the help text are set up. errorLine records the last step reached (2, 4, 6, 8,
    ''' 10), so the error message can name where setup stopped.
    ''' </summary>
    Private Sub UserControl_Show() Handles MyBase.Load
        Dim errorLine As Integer

        On Error GoTo HandleError

        m_initializing = True
        m_isDirty = False
        YSUtil_SetTheme(Me)
        ' Processes pending window messages after the theme is applied and before the rest of
        ' setup.
        System.Windows.Forms.Application.DoEvents()

        errorLine = 2

        vsIndexTab1.SelectedIndex = 0

        errorLine = 4
        YSUtil_LoadLanguageStrings(m_langStrings, "SaveAsPDF")

        errorLine = 6
        SetControlsWithLocalStrings()

        errorLine = 8
        LoadHelpText()

        errorLine = 10
        m_isDirty = False
        m_initializing = False
        Exit Sub

HandleError:
        YSUtil_MsgBox("Error occurred at line " & errorLine & ".  Reason: " & Err.Description, MsgBoxResult.Ok, "SaveAsPDF.Show")
    End Sub

    ''' <summary>
    ''' Drops the references held by the page when the control is disposed.
    ''' </summary>
    Private Sub UserControl_Terminate() Handles MyBase.Disposed
        m_synchronizeFolderList = Nothing
        m_helpTexts = Nothing
        m_host = Nothing
    End Sub

    ''' <summary>
    ''' Only reloads the help text.
    ''' </summary>
    Private Sub LoadLanguageStrings()
        LoadHelpText()
    End Sub

    ''' <summary>
    ''' Entry point from the host. The host is stored first, and then the loaders and
    ''' RefreshErrorState run with m_initializing True. m_isDirty is cleared at the end, so filling
    ''' the controls does not count as a user edit.
    ''' </summary>
    Public Sub SetHost(ByRef theHost As Object) Implements IModulePropAPI.SetHost
        m_initializing = True
        m_isDirty = False
        m_host = theHost

        LoadValues()
        RefreshErrorState()
        LoadIncludeEmailPosition()
        LoadCategories()
        LoadCompressionLevels()
        LoadPDFVersions()
        LoadDOSCommands()

        m_isDirty = False
        m_initializing = False
    End Sub

    ''' <summary>
    ''' Reports m_isDirty, which SetDirty sets and which is cleared by Load, by SetHost and by an
    ''' Apply that finishes.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean Implements IModulePropAPI.Dirty
        Get
            Return m_isDirty
        End Get
    End Property

    ''' <summary>
    ''' For each top-level control, Enabled comes from the stored PropPageEnabled setting, and the
    ''' passed Value is used only when no setting exists. A stored "False" therefore disables the
    ''' controls even when Value is True.
    ''' </summary>
    Public WriteOnly Property Enabled() As Boolean Implements IModulePropAPI.Enabled
        Set(ByVal Value As Boolean)
            Dim objControl As Object

            On Error GoTo HandleError

            Dim errorLine As Integer

            errorLine = 2

            For Each objControl In Me.Controls
                objControl.Enabled = CBool(GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PropPageEnabled", Value))
            Next objControl

            Exit Property

HandleError:
            YSUtil_MsgBox("Error occurred at line " & errorLine & ".  Reason: " & Err.Description, MsgBoxResult.Ok, "SaveAsPDF.Enabled")
        End Set
    End Property

    ''' <summary>
    ''' Saves every control to the settings store. If RefreshErrorState leaves a non-empty
    ''' m_errorState, the message is shown and nothing is written. Checkboxes are mostly stored as
    ''' their CheckState number (0, 1 or 2).
    ''' </summary>
    Public Sub Apply() Implements IModulePropAPI.Apply
        Dim oEngine As IEngineAPI
        Dim lOldEnabledState As Integer
        Dim strOldHotkey As String
        Dim strNewHotkey As String
        Dim btnReturned As MsgBoxResult
        Dim strPath As String
        Dim strDirDelimiter As String
        Dim strValue As String

        On Error GoTo HandleError

        RefreshErrorState()

        If m_errorState <> "" Then
            MsgBox(m_errorState, , "Save As PDF")
            Exit Sub
        End If

        ' SaveAll is "1" only when the save-all filtering option is chosen, and "0" otherwise.
        If optFilteringRuleSaveAll.Checked = True Then
            strValue = "1"
        Else
            strValue = "0"
        End If
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "SaveAll", strValue)

        oEngine = m_host.Engine
        ' The old hotkey state and keystroke are read before they are overwritten, so that they
        ' can be compared with the new ones. The defaults are 0 and "F3".
        lOldEnabledState = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "HotkeyEnabled", 0)
        strOldHotkey = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "HotkeyKeystroke", Keys.F3.ToString)

        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "HotkeyEnabled", chkEnableHotkey.CheckState)

        ' The keystroke is compared as its display text, so for example old "F3" against new "F4"
        ' counts as a change.
        strNewHotkey = YSUtil_GetHotkeyDisplayText(m_hotkeyKeystroke)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "HotkeyKeystroke", strNewHotkey)

        oEngine = m_host.Engine

        ' The old keystroke is stored, and the module told to refresh, when the enabled state
        ' changes or when an enabled hotkey gets a new keystroke.
        If lOldEnabledState <> chkEnableHotkey.CheckState Or (chkEnableHotkey.CheckState = CheckState.Checked And strOldHotkey <> strNewHotkey) Then
            ' For example, with the old state 0 and the box now checked, the old key is saved and
            ' RefreshHotkey is sent. If the box stays unchecked and only the key changed, nothing
            ' is sent.
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "OldHotkeyKeystroke", strOldHotkey)
            oEngine.YSSendMessageToModule("SaveAsPDF", "RefreshHotkey")
        End If
        oEngine = Nothing

        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FilterSubjectLineEnabled", chkSaveBySubject.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FilterSubjectLine", txtSaveBySubject.Text)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FilterBodyEnabled", chkSaveByBody.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FilterBody", txtSaveByBody.Text)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FilterEmailFromEnabled", chkSaveByFrom.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "FilterEmailFrom", txtSaveByFrom.Text)

        ' Warns only on a change from off to on. The stored AutomaticMode ("0" when missing) must
        ' be read before it is overwritten below.
        If chkAutomatic.CheckState = CheckState.Checked And CBool(GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "AutomaticMode", "0")) = False Then
            m_needToWarn = True
        End If
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "AutomaticMode", chkAutomatic.CheckState)

        '-- Check the Save Path.  If the directory doesn't exist, prompt user to create it.
        strPath = YSUtil_ExpandEnvironmentStrings(txtSaveFolder.Text)

        ' Normalizes the expanded path to end with a separator: "C:\PDF" becomes "C:\PDF\", while
        ' "C:\PDF\" and "D:/out/" stay as they are. An empty box gives "\".
        strDirDelimiter = Strings.Right(strPath, 1)
        If strDirDelimiter = "/" Or strDirDelimiter = "\" Then
            strDirDelimiter = strPath
        Else
            strDirDelimiter = strPath & "\"
        End If

        ' If the folder is missing, the user is asked Yes/No, and Yes creates the full path. The
        ' normalized path is written back and saved even when the user answers No.
        If Not My.Computer.FileSystem.DirectoryExists(strDirDelimiter) Then
            btnReturned = MsgBox(YSUtil_GetHelpForControl(m_langStrings, 196) & strDirDelimiter & YSUtil_GetHelpForControl(m_langStrings, 197), MsgBoxStyle.YesNo, YSUtil_GetHelpForControl(m_langStrings, 198))
            If btnReturned = MsgBoxResult.Yes Then
                YSUtil_MakeFullPath(strDirDelimiter)
            End If
        Else
            strDirDelimiter = Strings.Right(strPath, 1)
            If strDirDelimiter = "/" Or strDirDelimiter = "\" Then
                strDirDelimiter = strPath
            Else
                strDirDelimiter = strPath & "\"
            End If
        End If

        txtSaveFolder.Text = strDirDelimiter
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "SavePath", strDirDelimiter)

        '-- Check the Save Path.  If the directory doesn't exist, prompt user to create it.
        strPath = YSUtil_ExpandEnvironmentStrings(txtAttachmentsSaveFolder.Text)

        ' The attachments folder goes through the same normalize, check and create steps as the
        ' save folder above.
        strDirDelimiter = Strings.Right(strPath, 1)
        If strDirDelimiter = "/" Or strDirDelimiter = "\" Then
            strDirDelimiter = strPath
        Else
            strDirDelimiter = strPath & "\"
        End If

        If Not My.Computer.FileSystem.DirectoryExists(strDirDelimiter) Then
            btnReturned = MsgBox(YSUtil_GetHelpForControl(m_langStrings, 196) & strDirDelimiter & YSUtil_GetHelpForControl(m_langStrings, 197), MsgBoxStyle.YesNo, YSUtil_GetHelpForControl(m_langStrings, 198))
            If btnReturned = MsgBoxResult.Yes Then
                YSUtil_MakeFullPath(strDirDelimiter)
            End If
        Else
            strDirDelimiter = Strings.Right(strPath, 1)
            If strDirDelimiter = "/" Or strDirDelimiter = "\" Then
                strDirDelimiter = strPath
            Else
                strDirDelimiter = strPath & "\"
            End If
        End If

        txtAttachmentsSaveFolder.Text = strDirDelimiter
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "AttachmentsSavePath", strDirDelimiter)

        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "SaveAllAsOneWanted", chkSaveAllAsOneWanted.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "SaveEmailWanted", chkSaveEmailWanted.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "SaveAttachmentsWanted", chkSaveAttachmentsWanted.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "IncludeEmailWithAttachments", chkIncludeEmailWithAttachments.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "IncludeEmailPosition", cboIncludeEmailPosition.Text)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "AutomaticRename", chkAutomaticRename.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ImitateOutlookFolders", chkImitate.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PromptToSave", chkPromptToSave.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PromptToSaveAttachments", chkPromptToSaveAttachments.CheckState)

        ' PostProcess is 0 for mark as read, 2 for delete and 1 for any other choice.
        If optPostProcessMarkAsRead.Checked = True Then
            strValue = "0"
        ElseIf optPostProcessDelete.Checked = True Then
            strValue = "2"
        Else
            strValue = "1"
        End If
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PostProcess", strValue)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PrintWanted", chkPrintWanted.CheckState)

        If m_needToWarn = True Then
            MsgBox(YSUtil_GetHelpForControl(m_langStrings, 199), vbMsgBoxSetForeground, "Save As PDF")
            m_needToWarn = False
        End If

        ' Unlike the CheckState numbers, these two options are stored as the strings "True" and
        ' "False".
        If chkRawAttachmentsAlwaysWanted.Checked = True Then
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "RawAttachmentsAlwaysWanted", "True")
        Else
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "RawAttachmentsAlwaysWanted", "False")
        End If

        If chkAccountNameWanted.Checked = True Then
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "AccountNameWanted", "True")
        Else
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "AccountNameWanted", "False")
        End If

        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "CompressionLevel", cboCompressionLevel.Text)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PDFVersion", cboPDFVersion.Text)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "RemoveEmailHeaderWanted", chkRemoveEmailHeader.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "IncludeMailboxName", chkIncludeMailboxName.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PageNumbersWanted", chkPageNumbersWanted.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ExecuteWanted", chkExecute.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ExecuteCommandLine", txtExecuteCommandLine.Text)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PrintStatusSuccess", cboPrintEmailStatus.Text)
        ' The paper size is stored as the Word WdPaperSize value as text, and Letter is used
        ' whenever A4 is not selected.
        If optPaperSizeA4.Checked = True Then
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PaperSize", CStr(Word.WdPaperSize.wdPaperA4))
        Else
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PaperSize", CStr(Word.WdPaperSize.wdPaperLetter))
        End If

        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "DOSCommand", cboDOSCommands.Text)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "DOSDestinationPath", txtDOSDestinationPath.Text)

        ' The two DOS option keys are always written as opposite values, 1/0 for manual or 0/1 for
        ' selected.
        If optManualCommand.Checked = True Then
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "DOSManualOption", 1)
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "DOSSelectedOption", 0)
        Else
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "DOSManualOption", 0)
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "DOSSelectedOption", 1)
        End If

        ' Only one category key is written per Apply, chosen by the status text, and the other key
        ' keeps its earlier value. "(none)" is stored as empty. For example, "Successfully" with
        ' "(none)" saves PrintSuccessCategory as "".
        If cboPrintEmailStatus.Text = "Successfully" Then
            If cboAssignCategory.Text = "(none)" Then
                SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PrintSuccessCategory", "")
            Else
                SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PrintSuccessCategory", cboAssignCategory.Text)
            End If
        Else
            If cboAssignCategory.Text = "(none)" Then
                SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PrintFailureCategory", "")
            Else
                SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PrintFailureCategory", cboAssignCategory.Text)
            End If
        End If

        ' The exception folder IDs are the ones captured by cmdExceptionChooseFolder_Click, saved
        ' next to the displayed name.
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ExceptionMoveWanted", chkExceptionMoveWanted.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ExceptionFolderName", txtExceptionMoveFolder.Text)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ExceptionFolderEntryId", m_exceptionMoveFolderEntryId)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ExceptionFolderStoreId", m_exceptionMoveFolderStoreId)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ExceptionSuppressWarningsWanted", chkExceptionSuppressWarningsWanted.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ExceptionSuppressSuccessWanted", chkExceptionsSuppressSuccessPromptsWanted.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "IncludeFailedAttachments", chkIncludeFailedAttachments.CheckState)

        ' The page becomes clean only after every write has succeeded.
        m_isDirty = False
        Exit Sub

' On error, the settings written before the failure stay saved and m_isDirty is not cleared.
HandleError:
        YSUtil_MsgBox("Error occurred. Reason: " & Err.Description, Nothing, "SaveAsPDF.Apply")
    End Sub

#End Region


End Class
