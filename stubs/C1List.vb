' Stand-in for C1.Win.C1List (ComponentOne list and combo), which no registry here serves.
' C1List is a WinForms ListBox and C1Combo a ComboBox (DropDown style, so a Text that is not in its
' list is kept; its ClearItems empties list and text), each with the item calls and the layout
' properties that the designer files set.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace C1.Win.C1List

    Public Enum DataModeEnum
        AddItem
    End Enum

    Public Enum VisualStyle
        Office2007Blue
    End Enum

    Public Class PreviewInfoSettings
        Public Property Location As Point
        Public Property Size As Size
        Public Property ZoomFactor As Double
    End Class

    Public Class PrintInfoSettings
        Public Property PageSettings As PageSettings
    End Class

    Public Class C1List
        Inherits ListBox
        Implements ISupportInitialize

        Public Property AddItemSeparator As Char
        Public Property Caption As String
        Public Property ColumnHeaders As Boolean
        Public Property DataMode As DataModeEnum
        Public Property DeadAreaBackColor As Color
        Public Property ExtendRightColumn As Boolean
        Public ReadOnly Property Images As New List(Of Image)
        Public Property MatchEntryTimeout As Long
        Public ReadOnly Property PreviewInfo As New PreviewInfoSettings
        Public ReadOnly Property PrintInfo As New PrintInfoSettings
        Public Property PropBag As String
        Public Property RowSubDividerColor As Color
        Public Property ShowHeaderCheckBox As Boolean
        Public Property VisualStyle As VisualStyle

        Public Sub AddItem(ByVal item As String)
            Items.Add(item)
        End Sub

        Public Sub ClearItems()
            Items.Clear()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1Combo
        Inherits ComboBox
        Implements ISupportInitialize

        Public Property AutoSelect As Boolean
        Public Property Caption As String
        Public Property CharacterCasing As CharacterCasing
        Public Property ColumnHeaders As Boolean
        Public Property DataMode As DataModeEnum
        Public Property DeadAreaBackColor As Color
        Public Property EditorBackColor As Color
        Public Property ExtendRightColumn As Boolean
        Public ReadOnly Property Images As New List(Of Image)
        Public Property LimitToList As Boolean
        Public Property MatchEntryTimeout As Long
        Public Property MouseCursor As Cursor
        Public Property PropBag As String
        Public Property RowSubDividerColor As Color
        Public Property VisualStyle As VisualStyle

        Public Sub AddItem(ByVal item As String)
            Items.Add(item)
        End Sub

        ''' <summary>Empties the list and the text.</summary>
        Public Sub ClearItems()
            Items.Clear()
            Text = ""
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
