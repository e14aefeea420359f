' Stand-in for Microsoft.Office.Interop.Outlook. Outlook is the host program of the add-in and is
' not rebuilt: this is a small mail store on disk. The folder named by the environment variable
' OUTLOOK_STORE is the store; each sub-folder is an Outlook folder (nested folders are child
' folders) and each *.eml file in one is a mail item: header lines (Subject, From, To, Date and the
' optional Categories, Unread and Attachments), a blank line, then the body. A mail's attachments are
' files in its own folder, named on its Attachments line (separated by ";"). categories.txt at the store's root
' lists the master categories, one a line. A folder's EntryID is its path inside the store
' ("Inbox\Sub"), its StoreID the store's name.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlDefaultFolders
        olFolderDeletedItems = 3
        olFolderOutbox = 4
        olFolderSentMail = 5
        olFolderInbox = 6
        olFolderDrafts = 16
    End Enum

    Public Enum OlItemType
        olMailItem = 0
        olPostItem = 6
    End Enum

    Public Enum OlObjectClass
        olFolder = 2
    End Enum

    Public Class Application
        ''' <summary>
        ''' This stub always returns 16.0, whereas Outlook reports the version that is installed.
        ''' </summary>
        Public ReadOnly Property Version As String = "16.0"

        ''' <summary>
        ''' The type argument is ignored here, and each call builds a new namespace over the store
        ''' folder that OUTLOOK_STORE names; Outlook supports only "MAPI" as the type.
        ''' </summary>
        Public Function GetNamespace(ByVal type As String) As [NameSpace]
            Return New [NameSpace]()
        End Function
    End Class

    Public Class [NameSpace]
        Public Const StoreVariable As String = "OUTLOOK_STORE"

        Friend ReadOnly RootDirectory As String
        Friend ReadOnly StoreName As String

        Friend Sub New()
            Dim store As String = Environment.GetEnvironmentVariable(StoreVariable)
            If String.IsNullOrEmpty(store) OrElse Not Directory.Exists(store) Then
                Throw New InvalidOperationException("Set " & StoreVariable & " to the folder of the mail store.")
            End If
            RootDirectory = Path.GetFullPath(store).TrimEnd(Path.DirectorySeparatorChar)
            StoreName = Path.GetFileName(RootDirectory)
        End Sub

        ''' <summary>The root folder of each store; there is one store.</summary>
        Public ReadOnly Property Folders As Folders
            Get
                Return New Folders({New Folder(Me, "")})
            End Get
        End Property

        Public ReadOnly Property Categories As Categories
            Get
                Dim list As String = Path.Combine(RootDirectory, "categories.txt")
                If Not File.Exists(list) Then Return New Categories({})
                Return New Categories(File.ReadAllLines(list).Select(Function(line) line.Trim()).Where(Function(line) line <> ""))
            End Get
        End Property

        Public Function GetDefaultFolder(ByVal folderType As OlDefaultFolders) As MAPIFolder
            Dim name As String = Nothing
            Select Case folderType
                Case OlDefaultFolders.olFolderInbox : name = "Inbox"
                Case OlDefaultFolders.olFolderOutbox : name = "Outbox"
                Case OlDefaultFolders.olFolderDrafts : name = "Drafts"
                Case OlDefaultFolders.olFolderSentMail : name = "Sent Items"
                Case OlDefaultFolders.olFolderDeletedItems : name = "Deleted Items"
            End Select
            Directory.CreateDirectory(Path.Combine(RootDirectory, name))
            Return New Folder(Me, name)
        End Function

        ''' <summary>Raises an error, as Outlook does, when no folder has the id.</summary>
        Public Function GetFolderFromID(ByVal entryIDFolder As String, Optional ByVal entryIDStore As Object = Nothing) As MAPIFolder
            Dim storeId As String = If(entryIDStore, "").ToString()
            If (storeId <> "" AndAlso storeId <> StoreName) OrElse Not Directory.Exists(DirectoryOf(entryIDFolder)) Then
                Throw New ArgumentException("The folder " & entryIDFolder & " is not in the store " & StoreName & ".")
            End If
            Return New Folder(Me, entryIDFolder)
        End Function

        ''' <summary>Returns Nothing when the user cancels.</summary>
        Public Function PickFolder() As MAPIFolder
            Dim picked As List(Of MAPIFolder) = FolderPickerForm.Pick(Me, "Select Folder", False, {})
            Return If(picked Is Nothing OrElse picked.Count = 0, Nothing, picked(0))
        End Function

        Friend Function DirectoryOf(ByVal entryId As String) As String
            Return Path.Combine({RootDirectory}.Concat(entryId.Split({"\"c}, StringSplitOptions.RemoveEmptyEntries)).ToArray())
        End Function
    End Class

    Public Class MAPIFolder
        Friend ReadOnly Session As [NameSpace]

        Friend Sub New(ByVal session As [NameSpace], ByVal entryId As String)
            Me.Session = session
            Me.EntryID = entryId
        End Sub

        ''' <summary>
        ''' Here this is the folder's path inside the store, such as Inbox\Projects, and the tests
        ''' write that path straight into the settings; Outlook's entry IDs are opaque hexadecimal
        ''' strings.
        ''' </summary>
        Public ReadOnly Property EntryID As String

        Public ReadOnly Property StoreID As String
            Get
                Return Session.StoreName
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return If(EntryID = "", Session.StoreName, EntryID.Substring(EntryID.LastIndexOf("\"c) + 1))
            End Get
        End Property

        Public ReadOnly Property FolderPath As String
            Get
                Return "\\" & Session.StoreName & If(EntryID = "", "", "\" & EntryID)
            End Get
        End Property

        Public ReadOnly Property [Class] As OlObjectClass = OlObjectClass.olFolder

        ''' <summary>
        ''' This stub fixes it to mail items for every folder, whereas in Outlook it follows the
        ''' folder's kind, such as appointment items for a calendar.
        ''' </summary>
        Public ReadOnly Property DefaultItemType As OlItemType = OlItemType.olMailItem

        ''' <summary>The parent folder; the namespace for the store's root folder.</summary>
        Public ReadOnly Property Parent As Object
            Get
                If EntryID = "" Then Return Session
                Return New Folder(Session, If(EntryID.Contains("\"), EntryID.Substring(0, EntryID.LastIndexOf("\"c)), ""))
            End Get
        End Property

        Public ReadOnly Property Folders As Folders
            Get
                Return New Folders(IO.Directory.GetDirectories(FolderDirectory).OrderBy(Function(d) d, StringComparer.Ordinal).
                                   Select(Function(d) New Folder(Session, If(EntryID = "", "", EntryID & "\") & IO.Path.GetFileName(d))))
            End Get
        End Property

        Public ReadOnly Property Items As Items
            Get
                ' The .eml files are listed once, in ordinal name order, so the collection is a
                ' snapshot that later moves or new files do not change; Outlook's Items collection
                ' follows the folder as it changes.
                Return New Items(Me, IO.Directory.GetFiles(FolderDirectory, "*.eml").OrderBy(Function(f) f, StringComparer.Ordinal).ToArray())
            End Get
        End Property

        Friend ReadOnly Property FolderDirectory As String
            Get
                Return Session.DirectoryOf(EntryID)
            End Get
        End Property
    End Class

    Public Class Folder
        Inherits MAPIFolder

        Friend Sub New(ByVal session As [NameSpace], ByVal entryId As String)
            MyBase.New(session, entryId)
        End Sub
    End Class

    ''' <summary>A collection as in Outlook: Count, Item from 1, and For Each.</summary>
    Public Class OutlookCollection(Of T)
        Implements IEnumerable(Of T)

        Protected ReadOnly m_items As List(Of T)

        Friend Sub New(ByVal items As IEnumerable(Of T))
            m_items = items.ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_items.Count
            End Get
        End Property

        Default Public Overridable ReadOnly Property Item(ByVal index As Object) As T
            Get
                Return m_items(CInt(index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return m_items.GetEnumerator()
        End Function

        Private Function GetEnumeratorObject() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Folders
        Inherits OutlookCollection(Of MAPIFolder)

        Friend Sub New(ByVal folders As IEnumerable(Of MAPIFolder))
            MyBase.New(folders)
        End Sub

        ''' <summary>By 1-based position or by name; raises an error when there is no such folder.</summary>
        Default Public Overrides ReadOnly Property Item(ByVal index As Object) As MAPIFolder
            Get
                If TypeOf index Is String Then
                    Dim found As MAPIFolder = m_items.FirstOrDefault(Function(f) String.Equals(f.Name, CStr(index), StringComparison.OrdinalIgnoreCase))
                    If found Is Nothing Then Throw New ArgumentException("There is no folder named " & CStr(index) & ".")
                    Return found
                End If
                Return MyBase.Item(index)
            End Get
        End Property
    End Class

    ''' <summary>The mails of a folder as they were when the collection was taken.</summary>
    Public Class Items
        Private ReadOnly m_folder As MAPIFolder
        Private ReadOnly m_files As String()

        Friend Sub New(ByVal folder As MAPIFolder, ByVal files As String())
            m_folder = folder
            m_files = files
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_files.Length
            End Get
        End Property

        ''' <summary>1-based, as in Outlook.</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As Object
            Get
                Return New MailItem(m_files(CInt(index) - 1), m_folder)
            End Get
        End Property
    End Class

    Public Class MailItem
        Private m_file As String
        Private m_folder As MAPIFolder
        Private m_attachmentNames As New List(Of String)

        Public Property Subject As String = ""
        Public Property Body As String = ""
        ''' <summary>
        ''' SenderName, SenderEmailAddress and ReceivedTime can be set in this stub, and Save writes
        ''' them to the file; in Outlook these three properties are read-only.
        ''' </summary>
        Public Property SenderName As String = ""
        Public Property SenderEmailAddress As String = ""
        Public Property [To] As String = ""
        Public Property ReceivedTime As Date
        Public Property Categories As String = ""
        Public Property UnRead As Boolean = True

        Friend Sub New(ByVal file As String, ByVal folder As MAPIFolder)
            m_file = file
            m_folder = folder
            ReceivedTime = IO.File.GetLastWriteTime(file)
            Dim lines As String() = IO.File.ReadAllLines(file)
            Dim i As Integer = 0
            Do While i < lines.Length AndAlso lines(i).Trim() <> ""
                Dim colon As Integer = lines(i).IndexOf(":"c)
                If colon > 0 Then
                    Dim value As String = lines(i).Substring(colon + 1).Trim()
                    Select Case lines(i).Substring(0, colon).Trim().ToLowerInvariant()
                        Case "subject" : Subject = value
                        Case "to" : [To] = value
                        Case "date" : ReceivedTime = Date.Parse(value, CultureInfo.InvariantCulture)
                        Case "categories" : Categories = value
                        Case "unread" : UnRead = Boolean.Parse(value)
                        Case "attachments" : m_attachmentNames = value.Split(";"c).Select(Function(name) name.Trim()).Where(Function(name) name <> "").ToList()
                        Case "from"
                            Dim sender As Match = Regex.Match(value, "^(.*?)\s*<([^>]*)>$")
                            SenderName = If(sender.Success, sender.Groups(1).Value.Trim(""""c), value)
                            SenderEmailAddress = If(sender.Success, sender.Groups(2).Value, value)
                    End Select
                End If
                i += 1
            Loop
            Body = String.Join(vbCrLf, lines.Skip(i + 1))
        End Sub

        Public ReadOnly Property Parent As Object
            Get
                Return m_folder
            End Get
        End Property

        Public ReadOnly Property Attachments As Attachments
            Get
                Return New Attachments(m_attachmentNames.Select(Function(name) New Attachment(IO.Path.Combine(m_folder.FolderDirectory, name))))
            End Get
        End Property

        Public Sub Save()
            Dim header As String() = {
                "Subject: " & Subject,
                "From: " & SenderName & " <" & SenderEmailAddress & ">",
                "To: " & [To],
                "Date: " & ReceivedTime.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture),
                "Categories: " & Categories,
                "Unread: " & UnRead}
            If m_attachmentNames.Count > 0 Then header = header.Concat({"Attachments: " & String.Join("; ", m_attachmentNames)}).ToArray()
            IO.File.WriteAllLines(m_file, header.Concat({""}).Concat(Body.Split({vbCrLf, vbLf}, StringSplitOptions.None)))
        End Sub

        ''' <summary>
        ''' Moves the mail's file and its attachments into the folder (a name taken there gets a
        ''' number) and returns the moved mail.
        ''' </summary>
        Public Function Move(ByVal destFldr As MAPIFolder) As Object
            Dim target As String = FreeName(destFldr.FolderDirectory, IO.Path.GetFileName(m_file))
            IO.File.Move(m_file, target)
            Dim movedNames As List(Of String) = m_attachmentNames.Select(
                Function(name)
                    Dim moved As String = FreeName(destFldr.FolderDirectory, name)
                    IO.File.Move(IO.Path.Combine(m_folder.FolderDirectory, name), moved)
                    Return IO.Path.GetFileName(moved)
                End Function).ToList()
            m_file = target
            m_folder = destFldr
            If Not movedNames.SequenceEqual(m_attachmentNames) Then
                m_attachmentNames = movedNames
                Save()
            End If
            Return Me
        End Function

        Private Shared Function FreeName(ByVal folder As String, ByVal fileName As String) As String
            Dim target As String = IO.Path.Combine(folder, fileName)
            Dim n As Integer = 1
            Do While IO.File.Exists(target)
                target = IO.Path.Combine(folder, IO.Path.GetFileNameWithoutExtension(fileName) & " (" & n & ")" & IO.Path.GetExtension(fileName))
                n += 1
            Loop
            Return target
        End Function

        ''' <summary>Moves the mail to Deleted Items, or removes it when it is there already.</summary>
        Public Sub Delete()
            Dim deletedItems As MAPIFolder = m_folder.Session.GetDefaultFolder(OlDefaultFolders.olFolderDeletedItems)
            If deletedItems.EntryID = m_folder.EntryID Then
                IO.File.Delete(m_file)
                m_attachmentNames.ForEach(Sub(name) IO.File.Delete(IO.Path.Combine(m_folder.FolderDirectory, name)))
            Else
                Move(deletedItems)
            End If
        End Sub
    End Class

    ''' <summary>The attachments of a mail, in the order of its Attachments line.</summary>
    Public Class Attachments
        Inherits OutlookCollection(Of Attachment)

        Friend Sub New(ByVal attachments As IEnumerable(Of Attachment))
            MyBase.New(attachments)
        End Sub
    End Class

    ''' <summary>An attachment: a file in the mail's folder.</summary>
    Public Class Attachment
        Private ReadOnly m_file As String

        Friend Sub New(ByVal file As String)
            m_file = file
        End Sub

        Public ReadOnly Property FileName As String
            Get
                Return IO.Path.GetFileName(m_file)
            End Get
        End Property

        ''' <summary>Copies the attachment to the path, replacing a file that is there.</summary>
        Public Sub SaveAsFile(ByVal path As String)
            IO.File.Copy(m_file, path, True)
        End Sub
    End Class

    ''' <summary>
    ''' This stub's category has only a Name, while Outlook's Category also carries a color, a
    ''' shortcut key and a category ID.
    ''' </summary>
    Public Class Category
        Public Property Name As String
    End Class

    Public Class Categories
        Inherits OutlookCollection(Of Category)

        Friend Sub New(ByVal names As IEnumerable(Of String))
            MyBase.New(names.Select(Function(name) New Category With {.Name = name}))
        End Sub
    End Class

End Namespace
