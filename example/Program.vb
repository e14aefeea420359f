''' <summary>
''' Enables visual styles before HostForm builds its controls, then runs that form on an STA thread
''' until it closes.
''' </summary>
Module Program

    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New HostForm())
    End Sub

End Module
