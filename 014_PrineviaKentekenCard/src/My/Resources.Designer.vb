Namespace My.Resources

    ''' <summary>
    ''' Typed access to My/Resources.resx: the card templates (front vk, back ak). The placeholder image
    ''' is given the card's size (CardFront's 586x369) so the drawn fields land on it.
    ''' </summary>
    <HideModuleName()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Prinevia.KentekenCard.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property kentekenbewijs_vk_new As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(CType(ResourceManager.GetObject("kentekenbewijs_vk_new"), Global.System.Drawing.Bitmap), 586, 369)
            End Get
        End Property

        Friend ReadOnly Property kentekenbewijs_ak_new As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(CType(ResourceManager.GetObject("kentekenbewijs_ak_new"), Global.System.Drawing.Bitmap), 586, 369)
            End Get
        End Property
    End Module

End Namespace
