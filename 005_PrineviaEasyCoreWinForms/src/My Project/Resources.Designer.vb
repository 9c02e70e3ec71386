Namespace My.Resources

    ' Bitmaps of My Project\Resources.resx.
    <HideModuleName>
    Friend Module Resources
        Friend ReadOnly Property ResourceManager As New Global.System.Resources.ResourceManager("Prinevia.EasyCore.WinForms.Resources", GetType(Resources).Assembly)

        Friend Function Img(name As String) As Bitmap
            Return CType(ResourceManager.GetObject(name), Bitmap)
        End Function

        Friend ReadOnly Property add2_16x16 As Bitmap
            Get
                Return Img("add2_16x16")
            End Get
        End Property
        Friend ReadOnly Property box_view As Bitmap
            Get
                Return Img("box_view")
            End Get
        End Property
        Friend ReadOnly Property cancel_text As String
            Get
                Return ResourceManager.GetString("cancel_text")
            End Get
        End Property
        Friend ReadOnly Property chart_pie As Bitmap
            Get
                Return Img("chart_pie")
            End Get
        End Property
        Friend ReadOnly Property checkbox1 As Bitmap
            Get
                Return Img("checkbox1")
            End Get
        End Property
        Friend ReadOnly Property checkbox_unchecked1 As Bitmap
            Get
                Return Img("checkbox_unchecked1")
            End Get
        End Property
        Friend ReadOnly Property delete3_16x16 As Bitmap
            Get
                Return Img("delete3_16x16")
            End Get
        End Property
        Friend ReadOnly Property document_16x16 As Bitmap
            Get
                Return Img("document_16x16")
            End Get
        End Property
        Friend ReadOnly Property download_24x24 As Bitmap
            Get
                Return Img("download_24x24")
            End Get
        End Property
        Friend ReadOnly Property download_green_24x24 As Bitmap
            Get
                Return Img("download_green_24x24")
            End Get
        End Property
        Friend ReadOnly Property download_red_24x24 As Bitmap
            Get
                Return Img("download_red_24x24")
            End Get
        End Property
        Friend ReadOnly Property Excel_16x16 As Bitmap
            Get
                Return Img("Excel_16x16")
            End Get
        End Property
        Friend ReadOnly Property F1 As Bitmap
            Get
                Return Img("F1")
            End Get
        End Property
        Friend ReadOnly Property F10 As Bitmap
            Get
                Return Img("F10")
            End Get
        End Property
        Friend ReadOnly Property F11 As Bitmap
            Get
                Return Img("F11")
            End Get
        End Property
        Friend ReadOnly Property F12 As Bitmap
            Get
                Return Img("F12")
            End Get
        End Property
        Friend ReadOnly Property F2 As Bitmap
            Get
                Return Img("F2")
            End Get
        End Property
        Friend ReadOnly Property F3 As Bitmap
            Get
                Return Img("F3")
            End Get
        End Property
        Friend ReadOnly Property F4 As Bitmap
            Get
                Return Img("F4")
            End Get
        End Property
        Friend ReadOnly Property F5 As Bitmap
            Get
                Return Img("F5")
            End Get
        End Property
        Friend ReadOnly Property F6 As Bitmap
            Get
                Return Img("F6")
            End Get
        End Property
        Friend ReadOnly Property F7 As Bitmap
            Get
                Return Img("F7")
            End Get
        End Property
        Friend ReadOnly Property F8 As Bitmap
            Get
                Return Img("F8")
            End Get
        End Property
        Friend ReadOnly Property F9 As Bitmap
            Get
                Return Img("F9")
            End Get
        End Property
        Friend ReadOnly Property index2 As Bitmap
            Get
                Return Img("index2")
            End Get
        End Property
        Friend ReadOnly Property information_24x24 As Bitmap
            Get
                Return Img("information_24x24")
            End Get
        End Property
        Friend ReadOnly Property IP_box_edit_76x76 As Bitmap
            Get
                Return Img("IP_box_edit_76x76")
            End Get
        End Property
        Friend ReadOnly Property IP_box_white_surprise_76x76 As Bitmap
            Get
                Return Img("IP_box_white_surprise_76x76")
            End Get
        End Property
        Friend ReadOnly Property IP_Circular As Bitmap
            Get
                Return Img("IP_Circular")
            End Get
        End Property
        Friend ReadOnly Property IP_CircularArrow As Bitmap
            Get
                Return Img("IP_CircularArrow")
            End Get
        End Property
        Friend ReadOnly Property IP_Cubes_76x76 As Bitmap
            Get
                Return Img("IP_Cubes_76x76")
            End Get
        End Property
        Friend ReadOnly Property IP_earth2_76x76 As Bitmap
            Get
                Return Img("IP_earth2_76x76")
            End Get
        End Property
        Friend ReadOnly Property IP_FolderEuro_76x76 As Bitmap
            Get
                Return Img("IP_FolderEuro_76x76")
            End Get
        End Property
        Friend ReadOnly Property IP_Money_76x76 As Bitmap
            Get
                Return Img("IP_Money_76x76")
            End Get
        End Property
        Friend ReadOnly Property IP_percent_76x76 As Bitmap
            Get
                Return Img("IP_percent_76x76")
            End Get
        End Property
        Friend ReadOnly Property IP_PieChart_76x76 As Bitmap
            Get
                Return Img("IP_PieChart_76x76")
            End Get
        End Property
        Friend ReadOnly Property Logo As Bitmap
            Get
                Return Img("Logo")
            End Get
        End Property
        Friend ReadOnly Property Logo_16x16 As Bitmap
            Get
                Return Img("Logo_16x16")
            End Get
        End Property
        Friend ReadOnly Property Logo_Groot As Bitmap
            Get
                Return Img("Logo_Groot")
            End Get
        End Property
        Friend ReadOnly Property magnifying_glass_16x16 As Bitmap
            Get
                Return Img("magnifying_glass_16x16")
            End Get
        End Property
        Friend ReadOnly Property magnifying_glass_disabled_16x16 As Bitmap
            Get
                Return Img("magnifying_glass_disabled_16x16")
            End Get
        End Property
        Friend ReadOnly Property moneybag_euro_24x24 As Bitmap
            Get
                Return Img("moneybag_euro_24x24")
            End Get
        End Property
        Friend ReadOnly Property nav_plain_green_euro_18x18 As Bitmap
            Get
                Return Img("nav_plain_green_euro_18x18")
            End Get
        End Property
        Friend ReadOnly Property nav_plain_green_percent_18x18 As Bitmap
            Get
                Return Img("nav_plain_green_percent_18x18")
            End Get
        End Property
        Friend ReadOnly Property navigate_down2_yellow_16x16 As Bitmap
            Get
                Return Img("navigate_down2_yellow_16x16")
            End Get
        End Property
        Friend ReadOnly Property navigate_left2_32x32 As Bitmap
            Get
                Return Img("navigate_left2_32x32")
            End Get
        End Property
        Friend ReadOnly Property navigate_right2_32x32 As Bitmap
            Get
                Return Img("navigate_right2_32x32")
            End Get
        End Property
        Friend ReadOnly Property navigate_up2_yellow_16x16 As Bitmap
            Get
                Return Img("navigate_up2_yellow_16x16")
            End Get
        End Property
        Friend ReadOnly Property pdf_16x16 As Bitmap
            Get
                Return Img("pdf_16x16")
            End Get
        End Property
        Friend ReadOnly Property photo_landscape_16x16 As Bitmap
            Get
                Return Img("photo_landscape_16x16")
            End Get
        End Property
        Friend ReadOnly Property preferences_edit As Bitmap
            Get
                Return Img("preferences_edit")
            End Get
        End Property
        Friend ReadOnly Property sign_warning_24x24 As Bitmap
            Get
                Return Img("sign_warning_24x24")
            End Get
        End Property
        Friend ReadOnly Property sign_warning_32x32 As Bitmap
            Get
                Return Img("sign_warning_32x32")
            End Get
        End Property
        Friend ReadOnly Property user_refresh As Bitmap
            Get
                Return Img("user_refresh")
            End Get
        End Property
        Friend ReadOnly Property window_16x16 As Bitmap
            Get
                Return Img("window_16x16")
            End Get
        End Property
        Friend ReadOnly Property window_edit_16x16 As Bitmap
            Get
                Return Img("window_edit_16x16")
            End Get
        End Property
        Friend ReadOnly Property Word_16x16 As Bitmap
            Get
                Return Img("Word_16x16")
            End Get
        End Property
    End Module

    ' Bitmaps of My Project\Icons.resx.
    Friend Class Icons
        Private Shared ReadOnly rm As New Global.System.Resources.ResourceManager("Prinevia.EasyCore.WinForms.Icons", GetType(Icons).Assembly)

        Private Shared Function Img(name As String) As Bitmap
            Return CType(rm.GetObject(name), Bitmap)
        End Function

        Friend Shared ReadOnly Property information2_16x16 As Bitmap
            Get
                Return Img("information2_16x16")
            End Get
        End Property
        Friend Shared ReadOnly Property logo_16x16 As Bitmap
            Get
                Return Img("logo_16x16")
            End Get
        End Property
        Friend Shared ReadOnly Property sign_warning_16x16 As Bitmap
            Get
                Return Img("sign_warning_16x16")
            End Get
        End Property
    End Class
End Namespace
