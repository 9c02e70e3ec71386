' Tests of part 001 PrineviaGenericResources (every image is the blank placeholder).
Imports Prinevia.GenericResources
Imports Xunit

''' <summary>
''' The tests check only whether a lookup returns an image or Nothing, and how big each set is, so
''' they hold whatever the images contain.
''' </summary>
Public Class P001_GenericResources

    <Fact>
    Public Sub J001_1_CarLogoForBrandName()
        ' Padding and lower case are expected not to matter, so the name lookup trims the name and
        ' compares it without case.
        Dim brand = GlobalFunctions.GetCarLogoBrandByName(" volkswagen ")
        Assert.Equal(GlobalFunctions.CarLogoBrands.Volkswagen, brand)
        Assert.NotNull(GlobalFunctions.GetCarLogo_32x32(brand))
        Assert.NotNull(GlobalFunctions.GetCarLogo_256x256(brand))
        ' A brand name written with a space maps to the member whose name uses an underscore.
        Assert.Equal(GlobalFunctions.CarLogoBrands.Land_Rover, GlobalFunctions.GetCarLogoBrandByName("Land Rover"))
    End Sub

    <Fact>
    Public Sub UnknownBrand_FallsBackOnlyAt32()
        Dim brand = GlobalFunctions.GetCarLogoBrandByName("Trabant")
        ' An unknown name gives NvtNone; the 32 pixel lookup still returns an image for it, while
        ' the 256 pixel lookup returns Nothing.
        Assert.Equal(GlobalFunctions.CarLogoBrands.NvtNone, brand)
        Assert.NotNull(GlobalFunctions.GetCarLogo_32x32(brand))
        Assert.Null(GlobalFunctions.GetCarLogo_256x256(brand))
    End Sub

    <Fact>
    Public Sub J001_2_ImageByNameAndWholeSets()
        Assert.NotNull(GlobalFunctions.GetImageByName("book_blue_open", Enums.IconSizes.px16x16))
        Assert.NotNull(GlobalFunctions.GetImageByName("book_blue_open", Enums.IconSizes.px104x104))
        ' One name can have an image at some sizes and not at others, and asking with the Unknown
        ' size gives Nothing.
        Assert.Null(GlobalFunctions.GetImageByName("car_convertible_blue_airmail", Enums.IconSizes.px512x512))
        Assert.Null(GlobalFunctions.GetImageByName("book_blue_open", Enums.IconSizes.Unknown))
        ' The expected sizes are 62 tiles, 130 icons, 53 flat icons and 104 backgrounds; Cast(Of
        ' Object) lets all four collections be counted the same way whatever their element type.
        Assert.Equal({62, 130, 53, 104}, {GlobalFunctions.GetTiles(), GlobalFunctions.GetIcons(), GlobalFunctions.GetFlatIcons(), GlobalFunctions.GetBackgrounds()}.Select(Function(s) s.Cast(Of Object)().Count()))
    End Sub

End Class
