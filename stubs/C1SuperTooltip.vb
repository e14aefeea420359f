' Stand-in for C1.Win.C1SuperTooltip (ComponentOne rich label), which no registry here serves:
' a plain WinForms label.
Namespace C1.Win.C1SuperTooltip

    Public Class C1SuperLabel
        Inherits Label
    End Class

End Namespace
