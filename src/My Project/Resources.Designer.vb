Option Strict Off
Option Explicit On

Namespace My.Resources
    ''' <summary>
    ''' The program's images (My Project/Resources.resx). Missing art is a blank placeholder, sized
    ''' as the control that shows it.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' The resource manager over My Project/Resources.resx.
        ''' </summary>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("My.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _3Dwmove() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_3Dwmove"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RemoveLink() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RemoveLink"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AddLink() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddLink"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property quickview2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("quickview2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FormatPainter() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FormatPainter"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panel_nextNEW2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panel_nextNEW2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pagesetup_index_card() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pagesetup_index_card"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pagesetup_index_card1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pagesetup_index_card1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property power_panel_menu_button5() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("power_panel_menu_button5"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property power_panel_close() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("power_panel_close"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panel_renumber1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panel_renumber1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PowerPanelCornerDragSizeImage3() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PowerPanelCornerDragSizeImage3"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
