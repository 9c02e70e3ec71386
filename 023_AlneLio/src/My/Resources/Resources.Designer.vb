Namespace My.Resources

    ''' <summary>The bitmaps of the appointment tiles (manifest resource AlneLio.Resources).</summary>
    <HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("AlneLio.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Afspraak_Button_Alpha() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Afspraak_Button_Alpha"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Afspraak_Button_Hilite() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Afspraak_Button_Hilite"), Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Afspraak_Button_Shadow() As Bitmap
            Get
                Return CType(ResourceManager.GetObject("Afspraak_Button_Shadow"), Bitmap)
            End Get
        End Property

    End Module
End Namespace
