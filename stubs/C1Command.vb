' Stand-in for C1.Win.C1Command (ComponentOne docking tabs), which no registry here serves.
' The tabs are plain WinForms tabs; the style properties are kept and not drawn.
Imports System.ComponentModel

Namespace C1.Win.C1Command

    Public Enum TabStyleEnum
        Standard
    End Enum

    Public Enum VisualStyle
        Office2010Blue
    End Enum

    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property TabTextAlignment As StringAlignment
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage
    End Class

End Namespace
