Namespace My.Resources

    ''' <summary>
    ''' The project's images, read by name from the embedded Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication5.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property brick88() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick88"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick882() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick882"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick884() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick884"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick886() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick886"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick888() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick888"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brick889() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("brick889"), Bitmap)
            End Get
        End Property
    End Module
End Namespace
