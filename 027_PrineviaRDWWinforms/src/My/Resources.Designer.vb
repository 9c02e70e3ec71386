Namespace My.Resources

    ''' <summary>Typed access to My/Resources.resx: the status and navigation icons.</summary>
    <HideModuleName()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Prinevia.RDW.Winforms.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ok As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ok"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ok_orange As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ok_orange"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exclamation_red As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exclamation_red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property information_blue As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("information_blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blank As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blank"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _error As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_error"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property empty As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("empty"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RDW_16x16 As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RDW_16x16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nav_up_blue As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nav_up_blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nav_down_blue As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nav_down_blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nav_refresh_blue As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nav_refresh_blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nav_plain_blue As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nav_plain_blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
