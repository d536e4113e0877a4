Namespace My.Resources

    ''' <summary>
    ''' The program's resources: the flag, tab and USB images (blank placeholders) and FactoryFile,
    ''' the 32768-byte settings image that a factory reset writes into the module.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("SMSBxx2.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property de() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("de", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property en() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("en", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fr() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fr", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property it() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("it", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img0() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img0", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img2", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img3", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img4() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img4", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img5() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img5", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img6() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img6", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img7() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img7", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property usb_connected_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("usb_connected_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property usb_disconnected_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("usb_disconnected_16", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FactoryFile() As Byte()
            Get
                Return CType(ResourceManager.GetObject("FactoryFile", resourceCulture), Byte())
            End Get
        End Property

    End Module

End Namespace
