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

        ''' <summary>
        ''' Runs the Click handlers before the button's DialogResult closes its dialog, as WinForms
        ''' does on Windows; Mono's Button sets the form's DialogResult, which closes it, first.
        ''' </summary>
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            Dim result As System.Windows.Forms.DialogResult = DialogResult
            DialogResult = System.Windows.Forms.DialogResult.None
            MyBase.OnClick(e)
            DialogResult = result
            Dim dialog As Form = FindForm()
            If result <> System.Windows.Forms.DialogResult.None AndAlso dialog IsNot Nothing AndAlso dialog.Visible Then dialog.DialogResult = result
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
