Namespace My.Resources
    ''' <summary>
    ''' The program's own images (blank placeholders), read from Resources.resx.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("TORVAVIK.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property head1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("head1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property head_asphalt() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("head_asphalt", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property head_black() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("head_black", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property head_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("head_blue", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property head_lilian() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("head_lilian", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property head_telmetia() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("head_telmetia", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property title() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("title", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
