' Stand-in for HookLibrary, the host's keyboard hook library: a hotkey is a key with its
' Ctrl/Shift/Alt modifiers.
Namespace HookLibrary

    Public Class KeyStroke
        Public Property Key As Keys
        Public Property Ctrl As Boolean
        Public Property Shift As Boolean
        Public Property Alt As Boolean
    End Class

End Namespace
