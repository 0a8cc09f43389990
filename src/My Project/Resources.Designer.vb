Namespace My.Resources

    'The program's images, read from Resources.resx.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("E_Note.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property close3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close3"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property login() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("login"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
