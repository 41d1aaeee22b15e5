Namespace My.Resources

    ''' <summary>The program's pictures, from My/Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Pause48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pause48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Start48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Start48"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
