Namespace My.Resources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MagicKey.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property uri() As String
            Get
                Return ResourceManager.GetString("uri")
            End Get
        End Property

        Friend ReadOnly Property about() As String
            Get
                Return ResourceManager.GetString("about")
            End Get
        End Property

        Friend ReadOnly Property _014_close() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_014_close"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _016_close_1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_016_close_1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _019_domain() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_019_domain"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _022_info() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_022_info"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _028_faq() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_028_faq"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _045_firmware() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_045_firmware"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
