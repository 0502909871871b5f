Namespace My.Resources

    ''' <summary>The program's own resources (My Project/Resources.resx): placeholder images and a short silent sound.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BridaTo.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property CurrentSelect() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CurrentSelect", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property License() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("License", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NoDetected() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NoDetected", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SingleBus() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SingleBus", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DualBus() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DualBus", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property QuadBus() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("QuadBus", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _4Controllers() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_4Controllers", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Back() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Back", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BackDis() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BackDis", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Forward() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Forward", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ForwardDis() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ForwardDis", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Key() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Key", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Card() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Card", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property testingSound1() As Global.System.IO.Stream
            Get
                Return New Global.System.IO.MemoryStream(CType(ResourceManager.GetObject("testingSound1", resourceCulture), Byte()))
            End Get
        End Property
    End Module
End Namespace
