' Lets the user choose Outlook folders, remembers them in the per-user settings store, and on
' request walks every mail item in them, saving each as a PDF through a CSaveManager. Load
' resolves the Outlook application, rebuilds the folder dictionary from settings and lists it. The
' folder pickers refill that dictionary, and Exit writes it back. A run reads its options from
' settings, tells the engine it is busy, and handles failed saves by tagging and moving the mail.
' Cancel only lowers a flag that the run loop checks each time it yields.
Imports SaveAsPDF.SaveAsPDFShared
Imports ElnetoShared.CYSUtil
Imports Microsoft.Office.Interop.Outlook


''' <summary>
''' Both the run loop and the Cancel handler use m_keepGoing. The engine, the Outlook application
''' and the folder dictionary must exist before a run, so either Engine or OutlookApplication has to
''' be set before the form loads.
''' </summary>
Friend Class frmProcessNow

#Region "Attributes"
    ''' <summary>
    ''' Comes from OutlookApplication, or from Engine.olApp during Load, or is created when a run
    ''' starts without one. Exit and FormClosed clear it.
    ''' </summary>
    Private m_olApp As Application
    Private m_engine As ElnetoInterfaceEngine.IEngineAPI
    ''' <summary>
    ''' Keyed by "EntryId:StoreId". Load creates it new, InitializeIt fills it from settings, the
    ''' folder pickers receive it to change it, and SaveIt persists it.
    ''' </summary>
    Private m_synchronizeFolderList As Dictionary(Of String, ElnetoShared.CFolder)
    Const m_demoLimit As Integer = 10
    Dim m_demoCount As Integer
    ''' <summary>
    ''' A run sets this True at its start and Cancel sets it False. It is tested after each item and
    ''' after each folder, so a cancel takes effect once the current item is finished.
    ''' </summary>
    Private m_keepGoing As Boolean

    ''' <summary>
    ''' Filled during Load. The numbers passed to YSUtil_GetHelpForControl select entries from it
    ''' for captions and messages.
    ''' </summary>
    Private m_langStrings As Dictionary(Of String, String)

#End Region

#Region "Properties"


    ''' <summary>
    ''' Declared WithEvents so that its Progress event updates lblDetails. Each run creates a new
    ''' one and releases it at the end or on error.
    ''' </summary>
    Private WithEvents m_saveManager As CSaveManager
#End Region

#Region "Methods"

    ''' <summary>
    ''' Used for busy/ready status messages, print requests, exception folder lookup, and as the
    ''' source of the Outlook application during Load.
    ''' </summary>
    Public Property Engine() As ElnetoInterfaceEngine.IEngineAPI
        Get
            Return m_engine
        End Get
        Set(ByVal value As ElnetoInterfaceEngine.IEngineAPI)
            m_engine = value
        End Set
    End Property
    ''' <summary>
    ''' Only the first assignment takes effect while m_olApp is empty. Later values are ignored
    ''' until Exit or FormClosed clears the field.
    ''' </summary>
    Public WriteOnly Property OutlookApplication() As Microsoft.Office.Interop.Outlook.Application
        Set(ByVal value As Microsoft.Office.Interop.Outlook.Application)
            If m_olApp Is Nothing Then
                m_olApp = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Differs from the multi-folder handler only in passing False as the second picker argument.
    ''' The list is redrawn only when the picker returns True, and any error is shown and cleared.
    ''' </summary>
    Private Sub cmdSingleFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSingleFolder.Click
        On Error GoTo HandleError
        If (New ElnetoShared.CExtendedMAPIProperties).PickOutlookFolders(m_olApp, False, m_synchronizeFolderList, YSUtil_GetHelpForControl(m_langStrings, 184), "") Then LoadIt()
        Exit Sub
HandleError:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxStyle.OkOnly, "SaveAsPDF.ProcessNow.ChooseSingleFolder")
        Err.Clear()
    End Sub
    Private Sub cmdMultiFolders_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMultiFolder.Click
        On Error GoTo HandleError
        If (New ElnetoShared.CExtendedMAPIProperties).PickOutlookFolders(m_olApp, True, m_synchronizeFolderList, YSUtil_GetHelpForControl(m_langStrings, 184), "") Then LoadIt()
        Exit Sub
HandleError:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxStyle.OkOnly, "SaveAsPDF.ProcessNow.ChooseMultiFolder")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Reads ProcessNowFolderCount, default 0, and then indexed entries. For a count of 2 it reads
    ''' ProcessNowFolderName0, ProcessNowFolderEntryId0 and ProcessNowFolderStoreId0, then the same
    ''' keys ending in 1. A count of 0 loads nothing. There is no handler here, so a failing Add
    ''' reaches Load.
    ''' </summary>
    Private Sub InitializeIt()

        Dim x As Integer
        Dim folderCount As Integer = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ProcessNowFolderCount", 0)
        Dim theFolder As ElnetoShared.CFolder

        For x = 0 To folderCount - 1
            theFolder = New ElnetoShared.CFolder
            theFolder.Name = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ProcessNowFolderName" & x, "")
            theFolder.EntryId = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ProcessNowFolderEntryId" & x, "")
            theFolder.StoreId = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ProcessNowFolderStoreId" & x, "")
            ' Dictionary.Add raises if two saved entries produce the same "EntryId:StoreId" key.
            m_synchronizeFolderList.Add(theFolder.EntryId & ":" & theFolder.StoreId, theFolder)
            theFolder = Nothing
        Next

    End Sub
    ''' <summary>
    ''' Shows only folder names, in the dictionary's enumeration order. The list is cleared first,
    ''' so calling this again does not duplicate rows.
    ''' </summary>
    Private Sub LoadIt()
        Dim folder As ElnetoShared.CFolder
        lstFolderName.ColumnHeaders = False
        lstFolderName.ExtendRightColumn = True
        lstFolderName.ClearItems()
        For Each folder In m_synchronizeFolderList.Values
            lstFolderName.AddItem(folder.Name)
            folder = Nothing
        Next
    End Sub
    ''' <summary>
    ''' Writes the count and then entries indexed from 0, since i starts at 0, which matches what
    ''' InitializeIt reads. Entries with higher indexes left from a longer earlier list stay in the
    ''' store, but the new count keeps them from being read.
    ''' </summary>
    Private Sub SaveIt()
        Dim folder As ElnetoShared.CFolder
        Dim i As Integer
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ProcessNowFolderCount", m_synchronizeFolderList.Count)
        For Each folder In m_synchronizeFolderList.Values
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ProcessNowFolderName" & i, folder.Name)
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ProcessNowFolderEntryId" & i, folder.EntryId)
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "ProcessNowFolderStoreId" & i, folder.StoreId)
            folder = Nothing
            i = i + 1
        Next
    End Sub
    ''' <summary>
    ''' The folder list is saved before closing. This button is disabled during a run, so a save
    ''' cannot happen part way through one.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        SaveIt()
        m_saveManager = Nothing
        m_olApp = Nothing
        Me.Close()
    End Sub
    Private Sub cmdProcessNow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProcessNow.Click
        On Error GoTo HandleError

        ' Every way out after this point sends "Status:Ready" to the engine: the no-folder exit,
        ' the normal end, and HandleError.
        m_engine.YSSendMessageToModule("EngineQueue", "SaveAsPDF; Status:Busy")

        Dim folderName As String
        Dim entryId As String
        Dim storeId As String
        Dim olfolder As Microsoft.Office.Interop.Outlook.Folder
        Dim olItems As Items
        Dim itemCount As Integer
        Dim olItem As Object
        Dim olMail As Microsoft.Office.Interop.Outlook.MailItem
        Dim i As Integer
        Dim just_finished As Boolean
        ' A progress marker that the HandleError message reports, so a failure can be placed
        ' within the run. Its values are markers and do not count source lines.
        Dim lastLineNumber As Integer = 2
        Dim folderNumber As Integer
        Dim readWriteChange As Integer

        If m_olApp Is Nothing Then
            lastLineNumber = 3
            m_olApp = New Microsoft.Office.Interop.Outlook.Application()
        End If
        Dim oNS As Microsoft.Office.Interop.Outlook.NameSpace = m_olApp.GetNamespace("MAPI")

        m_saveManager = New CSaveManager()
        m_saveManager.OutlookApplication = m_olApp
        m_promptToSave = 0

        lastLineNumber = 6
        ' The settings come back as strings and are converted to Integer. Later If tests treat any
        ' nonzero value as enabled.
        Dim saveAllSetting As Integer = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "SaveAll", "1")
        lastLineNumber = 8
        Dim postProcess As Integer = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PostProcess", 1)
        lastLineNumber = 10
        Dim mimicFolders As Integer = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ImitateOutlookFolders", "0")
        lastLineNumber = 12
        ' When no SavePath is stored, the default is the user's default folder followed by "Saved
        ' PDFs\". The resolved path is then also written under UserSelectedSaveFolder.
        Dim path As String = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "SavePath", (YSUtil_GetUserDefaultFolder(False) & "Saved PDFs\"))
        SaveSetting(YSUtil_GetAppTitle, "SaveAsPDF", "UserSelectedSaveFolder", path)
        lastLineNumber = 20
        Dim automaticRename As Integer = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "AutomaticRename", "1")

        WriteToLog("ProcessNow", "Save All: " & saveAllSetting)
        WriteToLog("ProcessNow", "Post Pocessing (read, unread, delete): " & postProcess)
        WriteToLog("ProcessNow", "Mimic Outlook Folders: " & mimicFolders)
        WriteToLog("ProcessNow", "Root Save Path: " & path)
        WriteToLog("ProcessNow", "Read write change (none, ro, rw): " & readWriteChange)
        WriteToLog("ProcessNow", "Automatic Rename: " & automaticRename)

        m_keepGoing = True

        ' During a run only Cancel is enabled. Every exit path below restores Process Now and Exit
        ' and disables Cancel.
        cmdProcessNow.Enabled = False
        cmdCancel.Enabled = True
        cmdOK.Enabled = False

        Dim folderCount As Integer = m_synchronizeFolderList.Count
        lastLineNumber = 24
        ' With no folders chosen the run ends at once, with a message, a Ready status and the
        ' buttons restored.
        If folderCount = 0 Then
            MsgBox(YSUtil_GetHelpForControl(m_langStrings, 185), MsgBoxStyle.OkOnly, "Save As PDF")
            WriteToLog("ProcessNow", "No Outlook folders chosen")
            m_engine.YSSendMessageToModule("EngineQueue", "SaveAsPDF; Status:Ready")
            m_promptToSave = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PromptToSave", "1")
            cmdProcessNow.Enabled = True
            cmdCancel.Enabled = False
            cmdOK.Enabled = True
            Exit Sub
        End If
        lastLineNumber = 26
        oNS = m_olApp.GetNamespace("MAPI")
        For Each folderItem As KeyValuePair(Of String, ElnetoShared.CFolder) In m_synchronizeFolderList
            folderName = folderItem.Value.Name
            entryId = folderItem.Value.EntryId
            storeId = folderItem.Value.StoreId
            lastLineNumber = 28
            ' GetFolderFromID raises an error when the id is not found, so the lookup runs under
            ' Resume Next. It first tries the entry id alone, then retries with the store id if
            ' one was saved. After the lookup, the error is cleared and the handler is restored so
            ' that later failures jump to HandleError.
            On Error Resume Next
            olfolder = oNS.GetFolderFromID(entryId)
            If olfolder Is Nothing Then
                If storeId <> "" Then olfolder = oNS.GetFolderFromID(entryId, storeId)
                If olfolder Is Nothing Then
                    WriteToLog("ProcessNow", "Could not find folder " & folderName & ".  Skipping it...")
                End If
            End If
            Err.Clear()
            On Error GoTo HandleError
            lastLineNumber = 30
            If Not olfolder Is Nothing Then
                ' Only folders whose default item type is mail or post are processed. Other
                ' folders are passed over without a log entry.
                If olfolder.DefaultItemType = OlItemType.olMailItem Or olfolder.DefaultItemType = OlItemType.olPostItem Then
                    lastLineNumber = 34
                    olItems = olfolder.Items
                    lastLineNumber = 35
                    ProgressBar1.Minimum = 1
                    lastLineNumber = 36
                    ' The maximum is held at 2 or more so the range stays above the minimum of 1.
                    ' A folder of 500 items gives 1 to 500. An empty or one-item folder gives 1 to
                    ' 2, and the starting value of 1 still fits.
                    If olItems.Count > 1 Then
                        ProgressBar1.Maximum = olItems.Count
                    Else
                        ProgressBar1.Maximum = 2
                    End If
                    i = 1
                    lblFolder.Text = YSUtil_GetHelpForControl(m_langStrings, 186) & (folderNumber + 1) & YSUtil_GetHelpForControl(m_langStrings, 187) & folderCount & ": " & olfolder.Name
                    System.Windows.Forms.Application.DoEvents()
                    just_finished = False

                    If olfolder.Name = "Sent Items" Then just_finished = True

                    WriteToLog("ProcessNow", "Folder " & (folderNumber + 1) & " of " & folderCount & ": " & olfolder.Name)
                    lastLineNumber = 38
                    itemCount = olItems.Count
                    WriteToLog("ProcessNow", "Preparing to roll through " & itemCount & " items")

                    ' Items are read from the last index down because a failed mail may be moved
                    ' out of the folder, which changes the collection. Going backward keeps the
                    ' lower indexes pointing at unvisited items. i counts upward for the progress
                    ' bar: with 3 items, x is 3, 2, 1 while i is 1, 2, 3.
                    For x = itemCount To 1 Step -1
                        olItem = olItems.Item(x)
                        lastLineNumber = 39
                        ProgressBar1.Value = i
                        lastLineNumber = 40
                        WriteToLog("ProcessNow", "Item " & x & " of " & itemCount & ": " & olItem.Subject)
                        ' Items of any other type are only logged and released.
                        If OutlookTypeName(olItem) = "MailItem" Then
                            olMail = olItem

                            Dim incomingApplied As Boolean

                            ' A nonzero SaveAll saves every mail. Otherwise the save manager's
                            ' filter decides.
                            If saveAllSetting Then
                                incomingApplied = True
                            Else
                                lastLineNumber = 42
                                incomingApplied = m_saveManager.FilterCheck(olMail)
                            End If

                            If incomingApplied Then
                                ' Incoming
                                lastLineNumber = 44
                                Dim saveAsPDFFilename As String
                                saveAsPDFFilename = m_saveManager.SaveEmailAsPDF(olMail)
                                ' An empty filename from SaveEmailAsPDF means the save failed. The
                                ' mail may then get the exception category and is handed to
                                ' MoveTheEmail with whatever GetExceptionFolder returns.
                                If saveAsPDFFilename = "" Then
                                    lastLineNumber = 46
                                    Dim exceptionCategoryWanted As Integer
                                    exceptionCategoryWanted = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ExceptionCategoryWanted", "0")
                                    If exceptionCategoryWanted Then
                                        Dim exceptionCategory As String = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ExceptionCategory", "")
                                        If exceptionCategory <> "" Then
                                            Dim currentCategories As String = olMail.Categories
                                            Dim changeMade As Boolean = False
                                            ' Categories is a semicolon-separated string. An empty
                                            ' value becomes the category alone, for example
                                            ' "Failed". Otherwise it is appended, so "Red; Blue"
                                            ' becomes "Red; Blue; Failed". The mail is saved only
                                            ' when something changed.
                                            If currentCategories = "" Then
                                                olMail.Categories = exceptionCategory
                                                changeMade = True
                                            Else
                                                ' Each category of the list is compared whole, so
                                                ' "Failed" present does not count as "Fail".
                                                If Split(currentCategories, ";").Select(Function(c) Trim(c)).Contains(exceptionCategory) Then
                                                    'don't set it twice
                                                Else
                                                    olMail.Categories = currentCategories & "; " & exceptionCategory
                                                    changeMade = True
                                                End If
                                            End If
                                            If changeMade Then
                                                lastLineNumber = 48
                                                olMail.Save()
                                            End If
                                        End If
                                    End If

                                    lastLineNumber = 50
                                    m_saveManager.MoveTheEmail(olMail, GetExceptionFolder())
                                Else
                                    WriteToLog("ProcessNow", "Successfully saved incoming email: " & olMail.Subject)
                                    ' Queue printing of this incoming if desired.
                                    Dim printWanted As Integer
                                    ' Printing is requested by sending "Print:" followed by the
                                    ' PDF path to the engine's AutoPrint module. The path is the
                                    ' one returned by SaveEmailAsPDF.
                                    printWanted = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "PrintWanted", "0")
                                    If printWanted Then
                                        WriteToLog("YSItemEvent", "Printing: " & saveAsPDFFilename)
                                        m_engine.YSSendMessageToModule("AutoPrint", "Print:" & saveAsPDFFilename)
                                    End If

                                    Dim executeWanted As Integer = GetSetting(YSUtil_GetAppTitle, "SaveAsPDF", "ExecuteWanted", "0")
                                    If executeWanted Then
                                        lastLineNumber = 52
                                        ExecuteProgram(saveAsPDFFilename)
                                    End If
                                End If
                            Else
                                WriteToLog("ProcessNow", "MailItem failed filter check: '" & olMail.Subject & "'")
                            End If

                            ' Each item's COM references are released as soon as the item is done,
                            ' so Outlook objects are not held until garbage collection runs.
                            YSUtil_DestroyComObject(olMail)
                            olMail = Nothing
                        End If

                        lastLineNumber = 56
                        YSUtil_DestroyComObject(olItem)
                        olItem = Nothing


                        ' Allow other stuff to work now and then.
                        lastLineNumber = 62
                        ' Yielding here lets a Cancel click run its handler. m_keepGoing is
                        ' checked right after, so the loop stops between items and never mid-item.
                        System.Windows.Forms.Application.DoEvents()

                        If Not m_keepGoing Then
                            WriteToLog("ProcessNow", "KeepGoing: " & m_keepGoing)
                            Exit For
                        End If
                        lastLineNumber = 64
                        i = i + 1 ' update our progress bar
                    Next
                    lastLineNumber = 68
                    WriteToLog("ProcessNow", "Completed rolling through " & olItems.Count & " items")
                    olItems = Nothing
                End If
                olfolder = Nothing
            End If
            lastLineNumber = 42
            ' A cancel seen in the item loop also ends the folder loop, so the run then goes
            ' straight to the completion message.
            If Not m_keepGoing Then
                WriteToLog("ProcessNow", "keepGoing: " & m_keepGoing)
                Exit For
            End If
            ' The counter also advances for folders that were not found or were skipped, so
            ' "Folder n of m" follows the dictionary position.
            folderNumber = folderNumber + 1
            System.Windows.Forms.Application.DoEvents()
        Next

        lblFolder.Text = YSUtil_GetHelpForControl(m_langStrings, 188)
        System.Windows.Forms.Application.DoEvents()
        MsgBox(YSUtil_GetHelpForControl(m_langStrings, 189), , "Save As PDF" & YSUtil_GetHelpForControl(m_langStrings, 190))

        m_engine.YSSendMessageToModule("EngineQueue", "SaveAsPDF; Status:Ready")

        m_promptToSave = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PromptToSave", "1")

        cmdProcessNow.Enabled = True
        cmdCancel.Enabled = False
        cmdOK.Enabled = True
        m_saveManager = Nothing
        oNS = Nothing
        olItem = Nothing
        olItems = Nothing
        Exit Sub

' Restores the state that the normal end restores: a Ready status, the buttons, and the released
' save manager. It then shows the marker and the error text.
HandleError:
        m_engine.YSSendMessageToModule("EngineQueue", "SaveAsPDF; Status:Ready")

        m_promptToSave = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDF", "PromptToSave", "1")

        cmdProcessNow.Enabled = True
        cmdCancel.Enabled = False
        cmdOK.Enabled = True
        m_saveManager = Nothing

        YSUtil_MsgBox("Error occurred.  LastLineNumber: " & lastLineNumber & ";  Reason: " & Err.Description, MsgBoxStyle.OkOnly, "ProcessNow")
    End Sub

    ''' <summary>
    ''' Returns Nothing unless ExceptionMoveWanted is nonzero and an ExceptionFolderEntryId is
    ''' stored. The store id is passed as stored, even when empty. Errors are shown, and Nothing is
    ''' returned.
    ''' </summary>
    Private Function GetExceptionFolder() As Microsoft.Office.Interop.Outlook.Folder
        On Error GoTo HandleError

        Dim move_wanted As Integer = GetSetting(YSUtil_GetAppTitle, _
                                                   "SaveAsPDF", "ExceptionMoveWanted", "0")

        If move_wanted Then
            Dim select_entryid As String = GetSetting(YSUtil_GetAppTitle, _
                                                    "SaveAsPDF", "ExceptionFolderEntryId", "")
            Dim select_storeid As String = GetSetting(YSUtil_GetAppTitle, _
                                                    "SaveAsPDF", "ExceptionFolderStoreId", "")
            If select_entryid <> "" Then
                GetExceptionFolder = m_engine.YSGetFolder(select_entryid, select_storeid)
            End If
        End If

        Exit Function
HandleError:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDF.GetExceptionFolder")
    End Function
    ''' <summary>
    ''' Builds a backslash-separated folder path. When the Outlook version string starts with "1",
    ''' it takes the FolderPath property and strips leading backslashes, so "\\Mailbox\Inbox"
    ''' becomes "Mailbox\Inbox". Otherwise it recurses through Parent until the parent is not a
    ''' folder, normalizing each name with "-". A non-folder argument or any error returns "".
    ''' </summary>
    Private Function FolderPath(ByRef olFolderItem As Object) As String
        'This function recursively goes through the path 'upwards' until Outlook Object's parent is
        'the root folder.

        Dim strTempName As String

        On Error GoTo exitFun

        FolderPath = ""

        If olFolderItem.Class = OlObjectClass.olFolder Then

            If Strings.Left(m_olApp.Version, 1) = "1" Then ' Outlook XPish
                strTempName = olFolderItem.FolderPath
                Do While Strings.Left(strTempName, 1) = "\"
                    strTempName = Strings.Right(strTempName, Len(strTempName) - 1)
                Loop
            Else ' Outlook 2003+
                If olFolderItem.Parent.Class = OlObjectClass.olFolder Then
                    strTempName = FolderPath(olFolderItem.Parent) & "\" & _
                                            YSUtil_NormalizePath(olFolderItem.Name, "-")
                Else
                    strTempName = YSUtil_NormalizePath(olFolderItem.Name, "-")
                End If
            End If

            FolderPath = strTempName

        End If

        Exit Function

exitFun:
    End Function


#End Region

#Region "Windows Form Designer generated code"
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' The language strings must load before SetControlsWithLocalStrings reads them. The dictionary
    ''' is created just before InitializeIt fills it and LoadIt displays it, so the pickers never
    ''' see a Nothing list once the form is loaded.
    ''' </summary>
    Private Sub frmProcessNow_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        YSUtil_SetTheme(Me)

        YSUtil_LoadLanguageStrings(m_langStrings, "SaveAsPDF")
        SetControlsWithLocalStrings()

        If m_olApp Is Nothing Then
            If m_engine Is Nothing Then
                YSUtil_MsgBox("Error occurred.  No valid Outlook object was found.", , "ProcessNow.Load")
            Else
                m_olApp = Engine.olApp
            End If
        End If

        lstFolderName.ClearItems()
        m_synchronizeFolderList = New Dictionary(Of String, ElnetoShared.CFolder)
        InitializeIt()
        LoadIt()
    End Sub
    ''' <summary>
    ''' Drops the form's references. A later Load rebuilds the list and strings from scratch.
    ''' </summary>
    Private Sub frmProcessNow_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_synchronizeFolderList = Nothing
        m_olApp = Nothing
        m_langStrings = Nothing
    End Sub
#End Region

#Region "Gui"

    ''' <summary>
    ''' Each number picks a caption from the language table. The quoted text in the trailing
    ''' comments shows the English wording.
    ''' </summary>
    Private Sub SetControlsWithLocalStrings()
        Me.Text = YSUtil_GetHelpForControl(m_langStrings, 100)
        Label1.Text = YSUtil_GetHelpForControl(m_langStrings, 101)
        Frame2.Text = YSUtil_GetHelpForControl(m_langStrings, 102) '"Save Emails and Attachments"
        lblDetails.Text = YSUtil_GetHelpForControl(m_langStrings, 103) '"Details:"
        cmdProcessNow.Text = YSUtil_GetHelpForControl(m_langStrings, 104)
        Label3.Text = YSUtil_GetHelpForControl(m_langStrings, 105) '"Note: Click Exit to change any settings before starting."
        Frame1.Text = YSUtil_GetHelpForControl(m_langStrings, 106) '"Progress"
        lblFolder.Text = YSUtil_GetHelpForControl(m_langStrings, 107) '"Folder Progress"
        cmdOK.Text = YSUtil_GetHelpForControl(m_langStrings, 108) '"E&xit"
        cmdSingleFolder.Text = YSUtil_GetHelpForControl(m_langStrings, 270) '"Choose Folder..."
        cmdMultiFolder.Text = YSUtil_GetHelpForControl(m_langStrings, 282) '"Choose Multi Folder..."
    End Sub
#End Region

#Region "Special Keys"
    Private Sub frmProcessNow_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape closes the form. A character that becomes 0 is marked handled so it goes no
        ' further.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Keys.Escape has the value 27, the ASCII code of Escape, so it can be compared directly
        ' with the character code.
        If KeyAscii = Keys.Escape Then Me.Close()
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
#End Region

#Region "Public Interface"

    ' Results of the above output functions
    Private Sub m_saveManager_Progress(ByVal workingOnFilename As String) Handles m_saveManager.Progress
        ' Refresh repaints the label at once, because the run loop only lets the form process
        ' messages at its DoEvents calls.
        Me.lblDetails.Text = workingOnFilename
        Me.Refresh()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Only sets the flag. The running loop notices it after its next DoEvents, once the
        ' current item has finished.
        m_keepGoing = False
        WriteToLog("cmdCancel", "Cancel requested...")
    End Sub
#End Region

End Class
