' Serves embedded images from the program's resources: car brand logos, icons, tiles and
' backgrounds. A brand name string is first turned into a CarLogoBrands member by
' GetCarLogoBrandByName. That member's name is then the resource key the logo functions look up in
' the 32 or 256 pixel logo sets. GetImageByName builds a key from a base name plus a size suffix
' and picks the resource set by that size. The remaining functions return whole resource sets for
' the current culture, for callers that enumerate them.
Imports System.Resources

Public Class GlobalFunctions

    ''' <summary>
    ''' Member names double as resource keys, so renaming a member changes which logo is found;
    ''' underscores stand in for spaces in names given to GetCarLogoBrandByName.
    ''' </summary>
    Public Enum CarLogoBrands

        _Unknown = 0
        AC
        Acura
        Alfa
        Aston_Martin
        Audi
        Bentley
        BMW
        Bugatti
        Buick
        Cadillac
        Chevrolet
        Chrysler
        Citroen
        Dacia
        Daewoo
        Daihatsu
        Daimler
        Datsun
        De_Lorean
        Detomaso
        Dodge
        Ducati
        Eagle
        Ferrari
        Fiat
        Ford
        Freightliner
        Geo
        GMC
        Holden
        Honda
        Hummer
        Hyundai
        Infiniti
        Innocenti
        Isuzu
        Iveco
        Jaguar
        Jeep
        Kawasaki
        Kenworrh
        Kia
        Lada
        Lamborghini
        Lancia
        Land_Rover
        LDV
        Lexus
        Lincoln
        Lotus
        MAN
        Maserati
        Mazda
        Mercedes_Benz
        Mercury
        Merkur
        MG
        Mini
        Mitsubishi
        Nissan
        Oldsmobile
        Opel
        Panoz
        Peterbilt
        Peugeot
        Plymouth
        Pontiac
        Porsche
        Ram
        Renault
        Roll_Royce
        Rover
        Saab
        Saturn
        Scania
        Scion
        Seat
        Skoda
        Smart
        Ssang_Yong
        Studebaker
        Subaru
        Suzuki
        Tata
        Toyota
        Triumph
        Vauxhall
        Volkswagen
        Volvo
        Yugo
        ''' <summary>
        ''' NvtNone shares the value 0 with _Unknown, so both denote the absence of a brand.
        ''' </summary>
        NvtNone = _Unknown

    End Enum

    ''' <summary>
    ''' The key is the member's name, so Land_Rover is looked up as "Land_Rover".
    ''' </summary>
    Public Shared Function GetCarLogo_32x32(ByVal carBrand As CarLogoBrands) As Bitmap

        Dim logo As Bitmap = Nothing

        ' ResourceManager.GetObject returns Nothing for a key not in the set, which the check
        ' below catches.
        logo = CType(My.Resources.CarLogos32.ResourceManager.GetObject(carBrand.ToString), Bitmap)

        ' A missing logo is replaced by a generic car icon, so callers get an image rather than
        ' Nothing.
        If logo Is Nothing Then

            logo = My.Resources.nav_car_blue_32x32

        End If

        Return logo

    End Function

    ''' <summary>
    ''' Unlike the 32x32 version there is no fallback, so a brand without a 256x256 entry yields
    ''' Nothing.
    ''' </summary>
    Public Shared Function GetCarLogo_256x256(ByVal carBrand As CarLogoBrands) As Bitmap

        Return CType(My.Resources.CarLogos256.ResourceManager.GetObject(carBrand.ToString), Bitmap)

    End Function

    ''' <summary>
    ''' Matches case-insensitively after trimming and turning spaces into underscores: " Land Rover"
    ''' becomes "land_rover" and returns Land_Rover, while a name with no match returns _Unknown.
    ''' </summary>
    Public Shared Function GetCarLogoBrandByName(ByVal name As String) As CarLogoBrands

        Dim brand As CarLogoBrands = CarLogoBrands._Unknown

        ' The loop stops at the first member whose name matches.
        For Each s As CarLogoBrands In System.Enum.GetValues(GetType(CarLogoBrands))

            If s.ToString.ToLower = name.Trim.ToLower.Replace(" ", "_") Then

                brand = s

                Exit For

            End If

        Next

        Return brand

    End Function
#Disable Warning IDE0002 ' Name can be simplified
    ''' <summary>
    ''' The two True arguments load the set if it is not yet loaded and fall back to parent cultures
    ''' when the current culture has no set of its own.
    ''' </summary>
    Public Shared Function GetTiles() As Resources.ResourceSet

        Return My.Resources.Tiles.ResourceManager.GetResourceSet(Globalization.CultureInfo.CurrentCulture, True, True)

    End Function

    Public Shared Function GetIcons() As Resources.ResourceSet

        Return My.Resources.Icons.ResourceManager.GetResourceSet(Globalization.CultureInfo.CurrentCulture, True, True)

    End Function

    Public Shared Function GetFlatIcons() As Resources.ResourceSet

        Return My.Resources.FlatIcons.ResourceManager.GetResourceSet(Globalization.CultureInfo.CurrentCulture, True, True)

    End Function

    Public Shared Function GetBackgrounds() As Resources.ResourceSet

        Return My.Resources.Backgrounds.ResourceManager.GetResourceSet(Globalization.CultureInfo.CurrentCulture, True, True)

    End Function
#Enable Warning IDE0002 ' Name can be simplified

    ''' <summary>
    ''' The size picks both the key suffix and the resource set: 16 and 32 pixel images come from
    ''' Icons, 104 from Tiles, and 256 and 512 from Backgrounds. For example, "home" at px32x32 is
    ''' looked up as "home_32x32" in Icons.
    ''' </summary>
    Public Shared Function GetImageByName(ByVal imagename As String, ByVal size As Enums.IconSizes) As Image

        Dim resourceImage As Image = Nothing

        Select Case size

            Case Enums.IconSizes.px16x16

                resourceImage = CType(My.Resources.Icons.ResourceManager.GetObject(imagename & "_16x16"), Image)

            Case Enums.IconSizes.px32x32

                resourceImage = CType(My.Resources.Icons.ResourceManager.GetObject(imagename & "_32x32"), Image)

            Case Enums.IconSizes.px104x104

                resourceImage = CType(My.Resources.Tiles.ResourceManager.GetObject(imagename & "_104x104"), Image)

            Case Enums.IconSizes.px256x256

                resourceImage = CType(My.Resources.Backgrounds.ResourceManager.GetObject(imagename & "_256x256"), Image)

            Case Enums.IconSizes.px512x512

                resourceImage = CType(My.Resources.Backgrounds.ResourceManager.GetObject(imagename & "_512x512"), Image)

        End Select

        ' Unknown matches no case, so it returns Nothing, as does a key missing from the chosen
        ' set.
        Return resourceImage

    End Function

End Class
