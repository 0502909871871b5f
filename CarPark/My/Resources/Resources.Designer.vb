Option Strict On
Option Explicit On

Namespace My.Resources

    ' The part's images (the move-up/down arrows of frmDelCPCard and their hover forms).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CarPark.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ups() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ups"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property downs() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("downs"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("up"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("down"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property upshover() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("upshover"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property downshover() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("downshover"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property uphover() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("uphover"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property downhover() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("downhover"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
