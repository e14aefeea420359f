' Stand-in for ElnetoShared, the host's shared library that the settings page uses, written from
' what its callers need: settings title, language strings and help texts, message boxes, folder
' and path helpers, hotkey text, and the Outlook folder picker.
Imports System.Runtime.InteropServices
Imports HookLibrary
Imports Microsoft.Office.Interop

Namespace ElnetoShared

    Public Module CYSUtil

        ''' <summary>The application name under which GetSetting/SaveSetting keep the settings.</summary>
        Public Function YSUtil_GetAppTitle() As String
            Return "Mail Add-In"
        End Function

        ''' <summary>Fills the dictionary from the module's language file, a "id=text" line for each string.</summary>
        Public Sub YSUtil_LoadLanguageStrings(ByRef langStrings As Dictionary(Of String, String), ByVal moduleName As String)
            langStrings = New Dictionary(Of String, String)
            For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, moduleName & ".lng"))
                Dim separator As Integer = line.IndexOf("="c)
                If separator > 0 Then langStrings(line.Substring(0, separator)) = line.Substring(separator + 1)
            Next
        End Sub

        ''' <summary>The text under the key; "" when the key or the dictionary is missing.</summary>
        Public Function YSUtil_GetHelpForControl(ByVal texts As Dictionary(Of String, String), ByVal key As String) As String
            Dim text As String = Nothing
            If texts Is Nothing OrElse Not texts.TryGetValue(key, text) Then Return ""
            Return text
        End Function

        ''' <summary>English is the only language, so a static string is its own translation.</summary>
        Public Function LocalizeStaticString(ByVal text As String) As String
            Return text
        End Function

        Public Function YSUtil_MsgBox(ByVal prompt As String, Optional ByVal buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal title As String = "") As MsgBoxResult
            Return MsgBox(prompt, buttons, title)
        End Function

        ''' <summary>Gives the form or control the light blue background of the add-in's theme.</summary>
        Public Sub YSUtil_SetTheme(ByVal target As Control)
            target.BackColor = Color.FromArgb(234, 241, 250)
        End Sub

        Public Sub YSUtil_CenterForm(ByVal form As Form)
            Dim area As Rectangle = Screen.FromControl(form).WorkingArea
            form.StartPosition = FormStartPosition.Manual
            form.Location = New Point(area.Left + (area.Width - form.Width) \ 2, area.Top + (area.Height - form.Height) \ 2)
        End Sub

        ''' <summary>
        ''' Shows a folder dialog that starts in startFolder, or in the user's documents when that is
        ''' ""; returns the chosen folder, or "" when it is cancelled.
        ''' </summary>
        Public Function YSUtil_ChooseFolder_Display(ByVal hWndOwner As Integer, ByVal title As String, ByVal showNewFolderButton As Boolean, ByVal startFolder As String) As String
            If startFolder = "" Then startFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            Using dialog As New FolderBrowserDialog With {.Description = title, .ShowNewFolderButton = showNewFolderButton, .SelectedPath = startFolder}
                Dim owner As IWin32Window = If(hWndOwner = 0, Nothing, NativeWindow.FromHandle(New IntPtr(hWndOwner)))
                If dialog.ShowDialog(owner) = DialogResult.OK Then Return dialog.SelectedPath
            End Using
            Return ""
        End Function

        ''' <summary>The path with a directory separator at its end.</summary>
        Public Function YSUtil_FixPath(ByVal folder As String) As String
            folder = folder.Trim()
            If folder.EndsWith("\") OrElse folder.EndsWith("/") Then Return folder
            Return folder & Path.DirectorySeparatorChar
        End Function

        ''' <summary>The add-in's data folder, for this user or (allUsers) for every user.</summary>
        Public Function YSUtil_GetAppDataFolder(ByVal allUsers As Boolean) As String
            Dim root As Environment.SpecialFolder = If(allUsers, Environment.SpecialFolder.CommonApplicationData, Environment.SpecialFolder.ApplicationData)
            Return YSUtil_FixPath(Path.Combine(Environment.GetFolderPath(root), YSUtil_GetAppTitle()))
        End Function

        ''' <summary>The user's documents folder; isUserFolder is False when there is none and the data folder is given.</summary>
        Public Function YSUtil_GetUserDefaultFolder(ByRef isUserFolder As Boolean) As String
            Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            isUserFolder = folder <> ""
            Return If(isUserFolder, YSUtil_FixPath(folder), YSUtil_GetAppDataFolder(False))
        End Function

        Public Function YSUtil_ExpandEnvironmentStrings(ByVal text As String) As String
            Return Environment.ExpandEnvironmentVariables(text)
        End Function

        Public Sub YSUtil_MakeFullPath(ByVal folder As String)
            Directory.CreateDirectory(folder)
        End Sub

        ''' <summary>Replaces each character that a file name may not hold, on Windows or here.</summary>
        Public Function YSUtil_NormalizePath(ByVal name As String, ByVal replacement As String) As String
            For Each invalid As Char In Path.GetInvalidFileNameChars().Union("\/:*?""<>|")
                name = name.Replace(invalid, replacement)
            Next
            Return name
        End Function

        ''' <summary>"Ctrl+Shift+Alt+F7" style text of a hotkey.</summary>
        Public Function YSUtil_GetHotkeyDisplayText(ByVal hotkey As KeyStroke) As String
            Return If(hotkey.Ctrl, "Ctrl+", "") & If(hotkey.Shift, "Shift+", "") & If(hotkey.Alt, "Alt+", "") & hotkey.Key.ToString()
        End Function

        ''' <summary>Reads the hotkey text back; the key may also be given as its number ("114" is F3).</summary>
        Public Function YSUtil_ConvertToHotkey(ByVal text As String) As KeyStroke
            Dim parts As String() = text.Split("+"c)
            Dim key As String = parts.Last().Trim()
            Return New KeyStroke With {
                .Ctrl = parts.Contains("Ctrl"),
                .Shift = parts.Contains("Shift"),
                .Alt = parts.Contains("Alt"),
                .Key = If(IsNumeric(key), CType(CInt(key), Keys), CType([Enum].Parse(GetType(Keys), key, True), Keys))}
        End Function

        ''' <summary>Releases a COM object at once; other objects are left to the garbage collector.</summary>
        Public Sub YSUtil_DestroyComObject(ByVal item As Object)
            If item IsNot Nothing AndAlso Marshal.IsComObject(item) Then Marshal.ReleaseComObject(item)
        End Sub

    End Module

    Public Class CFolder
        Public Property Name As String
        Public Property EntryId As String
        Public Property StoreId As String
    End Class

    Public Class CExtendedMAPIProperties

        ''' <summary>
        ''' Lets the user pick one or (multiSelect) several folders of the Outlook store, with the
        ''' folders already in the dictionary selected. OK replaces the dictionary's contents, keyed
        ''' EntryId:StoreId, and returns True; Cancel returns False and changes nothing. The callers
        ''' pass "" as the last argument.
        ''' </summary>
        Public Function PickOutlookFolders(ByVal app As Outlook.Application, ByVal multiSelect As Boolean, ByRef folders As Dictionary(Of String, CFolder), ByVal caption As String, ByVal reserved As String) As Boolean
            Dim picked As List(Of Outlook.MAPIFolder) = Outlook.FolderPickerForm.Pick(app.GetNamespace("MAPI"), caption, multiSelect, folders.Keys)
            If picked Is Nothing Then Return False
            folders.Clear()
            For Each folder As Outlook.MAPIFolder In picked
                folders(folder.EntryID & ":" & folder.StoreID) = New CFolder With {.Name = folder.Name, .EntryId = folder.EntryID, .StoreId = folder.StoreID}
            Next
            Return True
        End Function

    End Class

End Namespace
