' Reads the module's stored settings into this configuration control and answers messages from the
' host. LoadValues reads each value with GetSetting under the app title and the "SaveAsPDF"
' section, fills the controls, and rebuilds m_synchronizeFolderList from the indexed folder
' entries. When m_CheckFolderList is set it also checks each folder through CSaveManager and
' writes back any corrected ids, then clears the flag. The small Load* routines fill fixed choice
' lists. RefreshErrorState and HandleMouseMove share m_errorState and m_lastHotHelp to push help
' text and the current validation message to m_host.
#Region "Imports"

Imports SaveAsPDF.SaveAsPDFShared.CSaveManager
Imports C1.Win.C1SuperTooltip
Imports ElnetoShared
Imports ElnetoShared.CYSUtil
Imports Microsoft.Win32
Imports Microsoft.Office.Interop
Imports System.IO
#End Region

Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl
    Implements ElnetoInterfaceEngine.IModulePropAPI

#Region "Properties"
#End Region

#Region "Controls"
#End Region

#Region "LoadValues"
    Public Sub LoadValues() Implements ElnetoInterfaceEngine.IModulePropAPI.LoadValues
        ' Progress marker that the error handler reports. The values jump (3, 4, 6, 8 ...) and
        ' only record which block was reached last, not a source line.
        Dim lastLineNumber As Integer = 3

        ' Any runtime error below, such as CInt on a non-numeric stored value or a duplicate
        ' dictionary key, jumps to Error_Handler. The remaining settings then stay unloaded,
        ' m_CheckFolderList is not cleared and the cursor is not reset.
        On Error GoTo Error_Handler

        'get setting for mode of operation
        chkAutomatic.CheckState = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "AutomaticMode", "0")

        lastLineNumber = 4
        ' The list is cleared before it is refilled, so calling LoadValues again does not
        ' duplicate folder rows.
        lstFolderName.ColumnHeaders = False
        lstFolderName.ExtendRightColumn = True
        lstFolderName.ClearItems()
        ' FolderCount is the number of indexed slots, from 0 to FolderCount-1. With the default
        ' "0" the loop runs 0 To -1 and does not run at all, which leaves an empty list and an
        ' empty dictionary.
        Dim folderCount As Integer = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FolderCount", "0"))
        Dim FolderIndex As Integer
        Dim theFolderName As String
        Dim theFolderEntryId As String
        Dim theFolderStoreId As String
        Dim theFolderFullPath As String
        Dim theFolder As CFolder
        Dim anotherFolderName As String
        Dim anotherFolderPath As String
        Dim anotherFolderEntryId As String
        Dim anotherFolderStoreId As String
        Dim needSaveFolder As Boolean
        Dim theSaveManager As SaveAsPDF.SaveAsPDFShared.CSaveManager
        Dim theOutlookApplication As Outlook.Application
        'load folder combobox with folders
        m_synchronizeFolderList = New Dictionary(Of String, CFolder)

        ' A slot is skipped when its name or its entry id reads back as the "Not Found" default.
        ' The list row and the dictionary entry are therefore added together or not at all. A
        ' missing store id or full path does not skip the slot.
        For FolderIndex = 0 To folderCount - 1
            theFolderName = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FolderName" & FolderIndex, "Not Found")
            If theFolderName <> "Not Found" Then
                theFolderEntryId = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FolderEntryId" & FolderIndex, "Not Found")
                theFolderStoreId = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FolderStoreId" & FolderIndex, "Not Found")
                theFolderFullPath = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FolderFullPath" & FolderIndex, "Not Found")
                If theFolderEntryId <> "Not Found" Then
                    lstFolderName.AddItem(theFolderName)

                    'reset folder set
                    theFolder = New CFolder

                    theFolder.Name = theFolderName
                    theFolder.EntryId = theFolderEntryId
                    theFolder.StoreId = theFolderStoreId
                    ' The folder check runs only when m_CheckFolderList is set. It needs a stored
                    ' full path and an m_host that exposes OutlookApplication. CheckAndFixFolder
                    ' may change theFolder's ids; when it reports a change, the new ids are
                    ' written back under the same index.
                    If m_CheckFolderList Then
                        If theFolderFullPath <> "Not Found" Then
                            ' Cleared for every folder so that a true value left by an earlier
                            ' slot cannot cause a write-back for this one.
                            needSaveFolder = False
                            theSaveManager = New SaveAsPDF.SaveAsPDFShared.CSaveManager
                            theOutlookApplication = m_host.OutlookApplication
                            theSaveManager.CheckAndFixFolder(theFolder, needSaveFolder, theFolderFullPath, theOutlookApplication)
                            If needSaveFolder Then
                                SaveSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FolderEntryId" & FolderIndex, theFolder.EntryId)
                                SaveSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FolderStoreId" & FolderIndex, theFolder.StoreId)
                            End If
                        End If
                    End If
                    ' The key joins the two ids with a colon; entry id "A1" and store id "S9" give
                    ' "A1:S9". It is built after CheckAndFixFolder so it uses any corrected ids.
                    ' Dictionary.Add throws on a duplicate key, which sends control to the error
                    ' handler.
                    m_synchronizeFolderList.Add(theFolder.EntryId & ":" & theFolder.StoreId, theFolder)
                    ' Only the local reference is dropped; the dictionary still holds the folder
                    ' object.
                    theFolder = Nothing
                End If
            End If
        Next FolderIndex

        lastLineNumber = 6
        'get setting for which folders we will save down the rule
        theFolderName = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "SaveAll", "1")
        ' Only the exact value "1" selects save-all; any other stored value selects save-only.
        If theFolderName = "1" Then
            optFilteringRuleSaveAll.Checked = True
        Else
            optFilteringRuleSaveOnly.Checked = True
        End If

        lastLineNumber = 8
        'get setting for filtering of subject lines
        chkSaveBySubject.CheckState = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FilterSubjectLineEnabled", "0")
        txtSaveBySubject.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FilterSubjectLine", "")

        lastLineNumber = 10
        'get setting for  filtering of attachments
        chkSaveByBody.CheckState = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FilterBodyEnabled", "0")
        txtSaveByBody.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FilterBody", "")

        lastLineNumber = 12
        'get setting for filtering of From names
        chkSaveByFrom.CheckState = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FilterEmailFromEnabled", "0")
        txtSaveByFrom.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "FilterEmailFrom", "")

        lastLineNumber = 18
        'get setting for path to save attachments 
        Dim theUserPath As Boolean
        ' The stored path may hold environment variables. They are expanded only for display in
        ' the text box.
        Dim defaultPath As String = YSUtil_GetUserDefaultFolder(theUserPath) & "Saved PDFs\"
        Dim savePath As String = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "SavePath", defaultPath)
        txtSaveFolder.Text = YSUtil_ExpandEnvironmentStrings(savePath)

        ' Reset so the second default-folder call gets the same False input as the first, whatever
        ' the first call left in theUserPath.
        theUserPath = False
        defaultPath = YSUtil_GetUserDefaultFolder(theUserPath) & "Saved PDFs\"
        savePath = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "AttachmentsSavePath", defaultPath)
        txtAttachmentsSaveFolder.Text = YSUtil_ExpandEnvironmentStrings(savePath)

        lastLineNumber = 20
        'Get setting for saving all emails to two files - email and attachments
        chkSaveAllAsOneWanted.CheckState = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "SaveAllAsOneWanted", "1")
        ' These check boxes take the stored text through CInt, so 0 maps to Unchecked, 1 to
        ' Checked and 2 to Indeterminate. A non-numeric value raises an error.
        chkSaveEmailWanted.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "SaveEmailWanted", "0"))
        chkSaveAttachmentsWanted.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "SaveAttachmentsWanted", "0"))
        chkIncludeEmailWithAttachments.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "IncludeEmailWithAttachments", "0"))

        lastLineNumber = 21
        'get list of post save options
        cboPrintEmailStatus.ClearItems()
        cboPrintEmailStatus.AddItem("Successfully")
        cboPrintEmailStatus.AddItem("Unsuccessfully")

        lastLineNumber = 26
        'get setting for what we should do after saving as asked by user
        theFolderName = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PostProcess", "1")
        ' "0" selects mark as read and "2" selects delete. Every other value, including the
        ' default "1", selects mark as unread.
        If theFolderName = "0" Then
            optPostProcessMarkAsRead.Checked = True
        Else
            If theFolderName = "2" Then
                optPostProcessDelete.Checked = True
            Else
                optPostProcessMarkAsUnread.Checked = True
            End If
        End If

        lastLineNumber = 30
        'get setting for mimic outlook folders
        chkImitate.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ImitateOutlookFolders", "1"))
        chkIncludeMailboxName.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "IncludeMailboxName", "1"))
        chkAutomaticRename.CheckState = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "AutomaticRename", "1")

        chkPromptToSave.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PromptToSave", "1"))
        chkPromptToSaveAttachments.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PromptToSaveAttachments", "0"))
        chkPrintWanted.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PrintWanted", "0"))

        lastLineNumber = 40
        'get setting for hotkey
        chkEnableHotkey.CheckState = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "HotkeyEnabled", "0")
        ' The default is the numeric key code of F3 as text. The label shows the stored text, and
        ' m_hotkeyKeystroke holds it converted into a hotkey value.
        lblHotkey.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "HotkeyKeystroke", CInt(Keys.F3).ToString)
        m_hotkeyKeystroke = YSUtil_ConvertToHotkey(lblHotkey.Text)

        lastLineNumber = 50
        m_needToWarn = False
        ' The stored "True"/"False" text is converted to Boolean for the If. The four flags below
        ' follow the same pattern, with missing values giving False.
        If GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "RemoveEmailHeaderWanted", "False") Then
            chkRemoveEmailHeader.Checked = True
        Else
            chkRemoveEmailHeader.Checked = False
        End If
        If GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "AccountNameWanted", "False") Then
            chkAccountNameWanted.Checked = True
        Else
            chkAccountNameWanted.Checked = False
        End If
        If GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "RawAttachmentsAlwaysWanted", "False") Then
            chkRawAttachmentsAlwaysWanted.Checked = True
        Else
            chkRawAttachmentsAlwaysWanted.Checked = False
        End If
        If GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PageNumbersWanted", "False") Then
            chkPageNumbersWanted.Checked = True
        Else
            chkPageNumbersWanted.Checked = False
        End If
        ' Paper size is stored as the integer value of Word's WdPaperSize. Only the A4 value
        ' selects A4; anything else, including the Letter default, selects Letter.
        theFolderName = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PaperSize", CStr(Microsoft.Office.Interop.Word.WdPaperSize.wdPaperLetter))
        If CInt(theFolderName) = CInt(Microsoft.Office.Interop.Word.WdPaperSize.wdPaperA4) Then
            optPaperSizeA4.Checked = True
        Else
            optPaperSizeLetter.Checked = True
        End If
        chkExecute.CheckState = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ExecuteWanted", "0")
        txtExecuteCommandLine.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ExecuteCommandLine", "")
        ' An Indeterminate state also counts as enabled here, because the test is only against
        ' Unchecked.
        If chkExecute.CheckState <> CheckState.Unchecked Then
            txtExecuteCommandLine.Enabled = True
            cmdExecuteBrowseForProgram.Enabled = True
        Else
            txtExecuteCommandLine.Enabled = False
            cmdExecuteBrowseForProgram.Enabled = False
        End If


        txtDOSDestinationPath.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "DOSDestinationPath", "")

        theFolderName = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "DOSSelectedOption", "0")
        ' Stored 1 selects the DOS command option; every other number selects the manual command
        ' option.
        If CInt(theFolderName) = 1 Then
            optDOSCommand.Checked = True
        Else
            optManualCommand.Checked = True
        End If

        lastLineNumber = 60

        chkExceptionMoveWanted.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ExceptionMoveWanted", CInt(CheckState.Unchecked).ToString))
        txtExceptionMoveFolder.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ExceptionFolderName", "")
        m_exceptionMoveFolderEntryId = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ExceptionFolderEntryId", "")
        m_exceptionMoveFolderStoreId = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ExceptionFolderStoreId", "")
        ' CheckBox.Checked is true for both Checked and Indeterminate, so either state enables the
        ' folder chooser and its text box.
        If chkExceptionMoveWanted.Checked Then
            cmdExceptionChooseFolder.Enabled = True
            txtExceptionMoveFolder.Enabled = True
        Else
            cmdExceptionChooseFolder.Enabled = False
            txtExceptionMoveFolder.Enabled = False
        End If
        ' 70 is overwritten at once by 80, so an error report never shows 70.
        lastLineNumber = 70
        lastLineNumber = 80
        chkExceptionSuppressWarningsWanted.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ExceptionSuppressWarningsWanted", CInt(CheckState.Unchecked).ToString))

        chkExceptionsSuppressSuccessPromptsWanted.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ExceptionSuppressSuccessWanted", CInt(CheckState.Unchecked).ToString))
        lastLineNumber = 90
        chkIncludeFailedAttachments.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "IncludeFailedAttachments", CInt(CheckState.Checked).ToString))
        ' Cleared once the load finishes, so later loads skip the folder check until the flag is
        ' set again.
        m_CheckFolderList = False
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub

Error_Handler:
        ' The message combines the runtime error text with the last progress marker so a failing
        ' block can be located.
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description & "  LastLineNumber: " & lastLineNumber, MsgBoxStyle.OkOnly, "SaveAsPDF.LoadValues")
    End Sub
#End Region

    ''' <summary>
    ''' "ResetHelpText" clears m_lastHotHelp, so HandleMouseMove will resend help even for the
    ''' control named last time. "ModuleConfiguredCorrectly" returns "yes" only when the SavePath
    ''' setting is not blank. Every other case, including an unconfigured module, returns "ok".
    ''' </summary>
    Public Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String Implements ElnetoInterfaceEngine.IModulePropAPI.SendPropMessage
        Dim theResponse As String = "ok"

        If theMessage = "ResetHelpText" Then
            m_lastHotHelp = ""
        ElseIf theMessage = "ModuleConfiguredCorrectly" Then
            Dim savePath As String = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "SavePath", "")
            If Trim(savePath) <> "" Then
                theResponse = "yes"
            End If
        End If

        SendPropMessage = theResponse
    End Function

#Region "LoadIncludeEmailPosition"
    ''' <summary>
    ''' Offers the two position choices and then shows the stored position text, defaulting to
    ''' "before".
    ''' </summary>
    Private Sub LoadIncludeEmailPosition()
        cboIncludeEmailPosition.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        cboIncludeEmailPosition.ExtendRightColumn = True
        cboIncludeEmailPosition.ClearItems()
        cboIncludeEmailPosition.AddItem("before")
        cboIncludeEmailPosition.AddItem("after")
        cboIncludeEmailPosition.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "IncludeEmailPosition", "before")
    End Sub
#End Region
#Region "Load Compression Levels"
    ''' <summary>
    ''' Same pattern as the other list loaders: AddItem mode, clear, fixed entries, then the stored
    ''' choice as text with "Default" when none is saved.
    ''' </summary>
    Private Sub LoadCompressionLevels()
        cboCompressionLevel.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        cboCompressionLevel.ExtendRightColumn = True
        cboCompressionLevel.ClearItems()
        cboCompressionLevel.AddItem("Default")
        cboCompressionLevel.AddItem("Best")
        cboCompressionLevel.AddItem("Normal")
        cboCompressionLevel.AddItem("Low")
        cboCompressionLevel.AddItem("Lowest")
        cboCompressionLevel.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "CompressionLevel", "Default")
    End Sub
#End Region
#Region "Load PDF Versions"
    ''' <summary>
    ''' PDF version choices follow the same load pattern, with "Default" when no version is stored.
    ''' </summary>
    Private Sub LoadPDFVersions()
        cboPDFVersion.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        cboPDFVersion.ExtendRightColumn = True
        cboPDFVersion.ClearItems()
        cboPDFVersion.AddItem("Default")
        cboPDFVersion.AddItem("v1.4")
        cboPDFVersion.AddItem("v1.5")
        cboPDFVersion.AddItem("v1.6")
        cboPDFVersion.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PDFVersion", "Default")


    End Sub
#End Region
#Region "Load DOS Commands"
    ''' <summary>
    ''' Copy and Move are the only offered commands. The stored choice, default "Copy", is shown as
    ''' the text.
    ''' </summary>
    Private Sub LoadDOSCommands()

        cboDOSCommands.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        cboDOSCommands.ExtendRightColumn = True
        cboDOSCommands.ClearItems()
        cboDOSCommands.AddItem("Copy")
        cboDOSCommands.AddItem("Move")
        cboDOSCommands.Text = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "DOSCommand", "Copy")

    End Sub
#End Region
    ''' <summary>
    ''' Apply runs first, so the processing dialog starts after the current settings have been
    ''' applied. ShowDialog is modal and returns only when the dialog closes.
    ''' </summary>
    Private Sub cmdProcessNow2_Click(sender As System.Object, e As System.EventArgs) Handles cmdProcessNow2.Click
        Me.Apply()

        Dim processNow As New frmProcessNow
        processNow.OutlookApplication = m_host.OutlookApplication
        processNow.Engine = m_host.Engine
        processNow.ShowDialog()

    End Sub

    ''' <summary>
    ''' Only the first failing check is kept, in the order subject, body, from, attachments folder.
    ''' An empty attachments folder is reported only when no filter check fails. An empty result
    ''' means no error.
    ''' </summary>
    Private Sub RefreshErrorState()
        m_errorState = ""
        If chkSaveBySubject.CheckState = CheckState.Checked And txtSaveBySubject.Text = "" Then
            m_errorState = "You have 'If Subject Contains' checked, but haven't entered any subject text in the edit field to the right"
        ElseIf chkSaveByBody.CheckState = CheckState.Checked And txtSaveByBody.Text = "" Then
            m_errorState = "You have 'If Filename Contains' checked, but haven't entered any attachment names in the edit field to the right"
        ElseIf chkSaveByFrom.CheckState = CheckState.Checked And txtSaveByFrom.Text = "" Then
            m_errorState = "You have 'If From: Contains' checked, but haven't entered any name text in the edit field to the right."
        ElseIf txtAttachmentsSaveFolder.Text = "" Then
            m_errorState = "You must supply a location, on disk, to store the attachments."
        End If

        ' An empty control name forces HandleMouseMove to send the new error state to the host at
        ' once.
        HandleMouseMove("")
    End Sub

    ''' <summary>
    ''' Does nothing when m_host is Nothing. An empty name clears m_lastHotHelp and sends empty help
    ''' together with m_errorState. A non-empty name looks up and sends help only when it differs
    ''' from m_lastHotHelp, so repeated mouse moves over the same control send nothing.
    ''' </summary>
    Private Sub HandleMouseMove(ByRef theControlName As String)
        Dim theHelp As String = ""

        If m_host Is Nothing = False Then
            If theControlName = "" Then
                m_lastHotHelp = ""
                m_host.SetHotHelp(theHelp, m_errorState)
            ElseIf m_lastHotHelp <> theControlName Then
                m_lastHotHelp = theControlName
                theHelp = YSUtil_GetHelpForControl(m_helpTexts, theControlName)
                m_host.SetHotHelp(theHelp, m_errorState)
            End If
        End If

    End Sub
End Class
