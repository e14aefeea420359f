' Stand-in for C1.Win.C1Input (ComponentOne input controls), which no registry here serves.
' Each control is the matching WinForms control; the style properties are kept and not drawn.
Imports System.ComponentModel

Namespace C1.Win.C1Input

    Public Enum VisualStyle
        Office2007Blue
        Office2010Blue
    End Enum

    Public Class C1Button
        Inherits Button
        Implements ISupportInitialize

        Public Property VisualStyleBaseStyle As VisualStyle

        Private Shared ReadOnly s_clicking As New List(Of Form)
        Private Shared ReadOnly s_closing As New Dictionary(Of Form, System.Windows.Forms.DialogResult)

        ''' <summary>
        ''' Runs the Click handlers before the button's DialogResult closes its dialog, and closes it
        ''' only once every click on that dialog has returned, as WinForms does on Windows (its modal
        ''' loop reads the result then). Mono's Button closes the dialog at once, before the handlers.
        ''' </summary>
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            Dim dialog As Form = FindForm()
            Dim result As System.Windows.Forms.DialogResult = DialogResult
            DialogResult = System.Windows.Forms.DialogResult.None
            s_clicking.Add(dialog)
            Try
                MyBase.OnClick(e)
            Finally
                s_clicking.RemoveAt(s_clicking.Count - 1)
                DialogResult = result
            End Try
            If dialog Is Nothing Then Exit Sub
            If result <> System.Windows.Forms.DialogResult.None Then s_closing(dialog) = result
            If s_clicking.Contains(dialog) OrElse Not s_closing.TryGetValue(dialog, result) Then Exit Sub
            s_closing.Remove(dialog)
            If dialog.Visible Then dialog.DialogResult = result
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public Property BorderColor As Color
        Public Property TextDetached As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1Label
        Inherits Label
        Implements ISupportInitialize

        Public Property TextDetached As Boolean
        Public Property VisualStyleBaseStyle As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
