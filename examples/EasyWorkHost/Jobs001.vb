' Jobs of part 001 PrineviaGenericResources (caller: 002 and the outside host); all images are the blank placeholder.
Imports Prinevia.GenericResources

Partial Public Class HostJobs

    ''' <summary>J001-1 [brand]: the CarLogoBrands value for a name and its 32x32 and 256x256 logos.</summary>
    Public Shared Sub J001_1(args As String())
        For Each name In {Arg(args, 0, "Volkswagen"), "Onbekend merk"}
            Dim brand = GlobalFunctions.GetCarLogoBrandByName(name)
            Dim logo32 = GlobalFunctions.GetCarLogo_32x32(brand)
            Dim logo256 = GlobalFunctions.GetCarLogo_256x256(brand)
            Console.WriteLine("{0} -> {1} ({2}); logo32 {3}; logo256 {4}", name, brand, CInt(brand),
                              If(logo32 Is Nothing, "none", logo32.Width & "x" & logo32.Height),
                              If(logo256 Is Nothing, "none", logo256.Width & "x" & logo256.Height))
        Next
    End Sub

    ''' <summary>J001-2 [name size]: an image by name and size, and the counts of the whole sets.</summary>
    Public Shared Sub J001_2(args As String())
        Dim name = Arg(args, 0, "book_blue_open")
        For Each size In {Enums.IconSizes.px16x16, Enums.IconSizes.px32x32, Enums.IconSizes.px104x104, Enums.IconSizes.px256x256}
            Dim img = GlobalFunctions.GetImageByName(name, size)
            Console.WriteLine("{0} {1}: {2}", name, size, If(img Is Nothing, "none", img.Width & "x" & img.Height))
        Next
        For Each s In {("Tiles", GlobalFunctions.GetTiles()), ("Icons", GlobalFunctions.GetIcons()), ("FlatIcons", GlobalFunctions.GetFlatIcons()), ("Backgrounds", GlobalFunctions.GetBackgrounds())}
            Dim images = s.Item2.Cast(Of DictionaryEntry)().Select(Function(e) DirectCast(e.Value, Bitmap)).ToList()
            Console.WriteLine("{0}: {1} images, sizes {2}", s.Item1, images.Count, String.Join(",", images.Select(Function(b) b.Width & "x" & b.Height).Distinct()))
        Next
    End Sub

End Class
