Namespace My.Resources

    'The project's images, read from Resources.resx.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property LOGO() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LOGO"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open_flv_file() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open_flv_file"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
