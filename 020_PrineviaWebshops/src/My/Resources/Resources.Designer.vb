Namespace My.Resources

    <HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Prinevia.Webshops.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property shopping_cart_16x16() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("shopping_cart_16x16"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property shopping_cart_32x32() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("shopping_cart_32x32"), Bitmap)
            End Get
        End Property

    End Module
End Namespace
