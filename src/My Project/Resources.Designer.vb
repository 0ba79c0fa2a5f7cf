' Stands in for the My.Resources module that the project's resource designer would write:
' the images the code uses, each a blank placeholder (Resources/blank.png) from My Project/Resources.resx.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("HotelRoomT6.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property subtitle() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("subtitle"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property left() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("left"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property right() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("right"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 箭头() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("箭头"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 启动页800x500() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("启动页800x500"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property waitfor() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("waitfor"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logA() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logA"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _20() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("20"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property KeyBoard() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KeyBoard"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property win() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("win"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
