' Part of the Outlook stand-in (see OutlookInterop.vb): the folder picker, a plain list of the
' store's folders with OK and Cancel. NameSpace.PickFolder and the ElnetoShared stand-in's
' PickOutlookFolders show it.
Namespace Microsoft.Office.Interop.Outlook

    ''' <summary>
    ''' Folders appear as a flat list of FolderPath strings, and only the folders below each store
    ''' root are listed, so the root cannot be picked; Outlook's own Select Folder dialog shows a
    ''' tree.
    ''' </summary>
    Friend Class FolderPickerForm
        Inherits Form

        Private ReadOnly m_folders As New List(Of MAPIFolder)
        Private ReadOnly m_list As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}

        Private Sub New(ByVal session As [NameSpace], ByVal caption As String, ByVal multiSelect As Boolean, ByVal selectedKeys As IEnumerable(Of String))
            Text = caption
            ClientSize = New Size(360, 300)
            StartPosition = FormStartPosition.CenterParent
            m_list.SelectionMode = If(multiSelect, SelectionMode.MultiSimple, SelectionMode.One)
            For Each root As MAPIFolder In session.Folders
                AddChildren(root)
            Next
            For i As Integer = 0 To m_folders.Count - 1
                If selectedKeys.Contains(m_folders(i).EntryID & ":" & m_folders(i).StoreID) Then m_list.SetSelected(i, True)
            Next

            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
            buttons.Controls.AddRange({cancel, ok})
            Controls.Add(m_list)
            Controls.Add(buttons)
            AcceptButton = ok
            CancelButton = cancel
        End Sub

        Private Sub AddChildren(ByVal parent As MAPIFolder)
            For Each child As MAPIFolder In parent.Folders
                m_folders.Add(child)
                m_list.Items.Add(child.FolderPath)
                AddChildren(child)
            Next
        End Sub

        ''' <summary>The chosen folders, or Nothing when the user cancels.</summary>
        Friend Shared Function Pick(ByVal session As [NameSpace], ByVal caption As String, ByVal multiSelect As Boolean, ByVal selectedKeys As IEnumerable(Of String)) As List(Of MAPIFolder)
            Using picker As New FolderPickerForm(session, caption, multiSelect, selectedKeys)
                If picker.ShowDialog() <> DialogResult.OK Then Return Nothing
                Return picker.m_list.SelectedIndices.Cast(Of Integer)().Select(Function(i) picker.m_folders(i)).ToList()
            End Using
        End Function
    End Class

End Namespace
