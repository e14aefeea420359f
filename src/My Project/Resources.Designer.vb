' The strongly typed access to My Project\Resources.resx, as the resource designer writes it.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("SaveAsPDFProp.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>The image of the Process Now button.</summary>
        Friend ReadOnly Property SaveAsPDF1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SaveAsPDF1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
