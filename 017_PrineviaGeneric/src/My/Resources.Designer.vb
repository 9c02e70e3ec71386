Namespace My.Resources

    ''' <summary>
    ''' Typed access to My/Resources.resx: the plate fonts and images Kenteken draws with.
    ''' </summary>
    <HideModuleName()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Prinevia.Generic.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property amerikaans As Byte()
            Get
                Return CType(ResourceManager.GetObject("amerikaans"), Byte())
            End Get
        End Property

        Friend ReadOnly Property kenteken As Byte()
            Get
                Return CType(ResourceManager.GetObject("kenteken"), Byte())
            End Get
        End Property

        Friend ReadOnly Property eu As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("eu"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property brommerhologram As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("brommerhologram"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module

End Namespace
