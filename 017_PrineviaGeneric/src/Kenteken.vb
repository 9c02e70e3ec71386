' Turns a registration string into a cleaned, dash-grouped text and into a drawn plate bitmap.
' Input is first cut down to upper-case letters and digits, and Format then splits it into
' dash-separated groups at each change between digits and letters. KentekenImageMetBreedte draws
' that text onto a plate whose size, colours, border and EU block all come from
' GetKentekenPlaatProperties for the chosen Soort. Each character goes through DrawString to
' DrawKar, which stamps it three times for a raised look, and DrawRoundedRectangle gives the
' plate, EU block and border shapes. The plate is drawn at its native pixel size and then handed
' to ImageLib.ResizeImage with the requested width; KentekenImageEx picks that width so each plate
' type keeps its size relative to a 200-pixel long Euro plate.
Imports System.Web
Imports System.Drawing
Imports System.Drawing.Brush
Imports System.Drawing.Drawing2D
Imports System.Web.Mail
Imports System.Net.Mail
Imports System.IO
Imports System.Windows.Forms

Imports System.Drawing.Text

''' <summary>
''' An instance only keeps the cleaned text for ToString; the formatting and drawing members are
''' Shared and take the raw string as a parameter.
''' </summary>
Public Class Kenteken

    ''' <summary>
    ''' Plate types, grouped by colour in blocks of ten (1-6, 21-26, 31-36, 41-44, 51-54), with the
    ''' _Luxe values and Historisch_Motor in 55-63. GetKentekenPlaatProperties gives every _Luxe
    ''' value exactly the same properties as its plain counterpart, so both draw the same plate.
    ''' </summary>
    Public Enum Soort

        Euro_Lang = 1
        Euro_Lang_Luxe = 55
        Euro_Rechthoekig = 2
        Euro_Rechthoekig_Luxe = 56
        Euro_Motor = 3
        Amerikaans = 4
        BromfietsLiggend = 5
        BromfietsStaand = 6
        ''' <summary>
        ''' Snorfiets values reuse the bromfiets layouts and differ only in colours.
        ''' </summary>
        SnorfietsLiggend = 15
        SnorfietsStaand = 16
        Wit_Lang = 21
        Wit_Lang_Luxe = 57
        Wit_Rechthoekig = 22
        Wit_Rechthoekig_Luxe = 58
        Wit_Motor = 23
        Wit_Amerikaans = 24
        Wit_BromfietsLiggend = 25
        Wit_BromfietsStaand = 26
        Handelaar_Lang = 31
        Handelaar_Rechthoekig = 32
        Handelaar_Motor = 33
        Handelaar_Amerikaans = 34
        Handelaar_BromfietsLiggend = 35
        Handelaar_BromfietsStaand = 36
        Taxi_Lang = 41
        Taxi_Lang_Luxe = 59
        Taxi_Rechthoekig = 42
        Taxi_Rechthoekig_Luxe = 60
        Taxi_Amerikaans = 44
        Historisch_Lang = 51
        Historisch_Lang_Luxe = 61
        Historisch_Motor = 63
        Historisch_Rechthoekig = 52
        Historisch_Rechthoekig_Luxe = 62
        Historisch_Amerikaans = 54

    End Enum

    ''' <summary>
    ''' Cleaned text from removeInvalidChars, without dashes; ToString(True) formats it on demand.
    ''' </summary>
    Private m_kenteken As String

    ''' <summary>
    ''' The stored value is already cleaned, so "ab-12 cd" is kept as "AB12CD".
    ''' </summary>
    Public Sub New(ByVal kenteken As String)
        m_kenteken = removeInvalidChars(kenteken)
    End Sub

    ''' <summary>
    ''' Upper-cases before filtering so lower-case letters survive the whitelist; spaces, dashes,
    ''' punctuation and letters outside A-Z are dropped, e.g. "ab-12 cd" gives "AB12CD". An input
    ''' with none of the allowed characters gives an empty string.
    ''' </summary>
    Private Shared Function removeInvalidChars(kenteken As String) As String
        Return New String(kenteken.ToUpper().Where(Function(x) "1234567890ABCDEFGHIJKLMNOPQRSTUVWXYZ".Contains(x)).ToArray())
    End Function

    ''' <summary>
    ''' Public entry to the same cleaning the constructor uses; the bromfiets layouts also use it to
    ''' get the text without dashes.
    ''' </summary>
    Public Shared Function BareFormat(ByVal kentekenString As String) As String
        Return removeInvalidChars(kentekenString)
    End Function

    ''' <summary>
    ''' Groups the cleaned text by runs of digits versus letters and joins the groups with dashes.
    ''' The run lengths are collected as a mask of one digit per run, e.g. "123ABC" gives mask "33"
    ''' and result "123-ABC", and "AB123C" gives "231" and "AB-123-C". A single run stays undashed
    ''' unless it is six long.
    ''' </summary>
    Public Shared Function Format(ByVal kentekenString As String) As String
        kentekenString = BareFormat(kentekenString)

        Dim result As String = kentekenString
        Dim mask As String = ""
        Dim checkVal As Boolean
        Dim checkSamenstelling As Boolean
        Dim huidigeSamenstelling As Integer = 0
        Dim i As Integer

        ' Walks the text once; checkVal is True for a digit, and checkSamenstelling holds the kind
        ' of the run so far.
        For i = 0 To kentekenString.Length - 1
            checkVal = "1234567890".IndexOf(kentekenString.Substring(i, 1)) >= 0
            ' On a change of kind the finished run length is appended to the mask and counting
            ' restarts. The first character never closes a run, so the False start value of
            ' checkSamenstelling does no harm.
            If i > 0 And checkVal <> checkSamenstelling Then
                mask = mask & huidigeSamenstelling.ToString
                huidigeSamenstelling = 0
            End If
            checkSamenstelling = checkVal
            huidigeSamenstelling = huidigeSamenstelling + 1
        Next
        ' Closes the last run. For an empty input the loop never runs and the mask becomes "0",
        ' which later yields an empty result.
        mask = mask & huidigeSamenstelling.ToString
        ' The counter is reused from here on as the read offset into the text, so it must start at
        ' 0.
        huidigeSamenstelling = 0

        ' Masks "24", "42" and "6" are regrouped as three pairs: "AB1234" becomes "AB-12-34",
        ' "12AB34"-style masks already give "222", and "ABCDEF" becomes "AB-CD-EF".
        If mask = "24" Or mask = "42" Or mask = "6" Then
            mask = "222"
        End If

        'voeg min
        If mask.Length > 0 Then
            result = ""
            ' Takes each group length from the mask in turn, cuts that many characters at the
            ' running offset and adds a dash after every group but the last. E.g. mask "222" on
            ' "AB1234" cuts at 0, 2 and 4.
            For i = 0 To mask.Length - 1
                result &= kentekenString.Substring(huidigeSamenstelling, Integer.Parse(mask.Substring(i, 1))) & If(i < mask.Length - 1, "-", "")
                huidigeSamenstelling = huidigeSamenstelling + Integer.Parse(mask.Substring(i, 1))
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' True returns the dash-grouped form from Format, False the stored cleaned text.
    ''' </summary>
    Public Overloads Function ToString(ByVal formated As Boolean) As String
        Dim result As String = ""
        If formated Then
            result = Format(m_kenteken)
        Else
            result = m_kenteken
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the plain cleaned text without dashes, the same as ToString(False).
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.ToString(False)
    End Function

    ''' <summary>
    ''' Shortcut for a yellow long Euro plate with no extra code, drawn to the given width.
    ''' </summary>
    Public Shared Function KentekenImage(ByVal kentekenString As String, ByVal width As Integer) As Image
        Return KentekenImageMetBreedte(Soort.Euro_Lang, kentekenString, 0, width)
    End Function

    ''' <summary>
    ''' Sizes the plate relative to a 200-pixel long Euro plate, then multiplies by scale. Example:
    ''' Euro_Rechthoekig is 680 wide, so 680 * (200 / 1040) * 1 is about 130.8, stored as 131
    ''' pixels; a Euro_Motor (420) gives 81.
    ''' </summary>
    Public Shared Function KentekenImageEx(ByVal soort As Soort, ByVal kentekenString As String, ByVal ophoogCode As Integer, ByVal scale As Single) As Image
        Dim defKentekenPlaatWidth As Integer = 200
        Dim defKentekenPlaatProperties As KentekenPlaatProperties
        defKentekenPlaatProperties = GetKentekenPlaatProperties(Soort.Euro_Lang)

        Dim defKentekenFactor As Single
        ' 200 / 1040 with the long plate's native width, so a long plate at scale 1 comes out
        ' exactly 200 wide.
        defKentekenFactor = defKentekenPlaatWidth / defKentekenPlaatProperties.Breedte

        Dim plaatProperties As KentekenPlaatProperties
        plaatProperties = GetKentekenPlaatProperties(soort)
        ' The product is a Single, and assigning it to an Integer rounds it to whole pixels.
        Dim kentekenPlaatWidth As Integer = plaatProperties.Breedte * defKentekenFactor * scale

        Return KentekenImageMetBreedte(soort, kentekenString, ophoogCode, kentekenPlaatWidth)
    End Function

    ''' <summary>
    ''' Draws the plate at the native width and height from its properties, with all positions below
    ''' in those native pixels. The result is then passed to ImageLib.ResizeImage with breedte.
    ''' ophoogCode is drawn only when it is above zero.
    ''' </summary>
    Private Shared Function KentekenImageMetBreedte(ByVal soort As Soort, ByVal kentekenString As String, ByVal ophoogCode As Integer, ByVal breedte As Integer) As Image
        Dim props As KentekenPlaatProperties = GetKentekenPlaatProperties(soort)
        Dim plaatImage As Bitmap = New Bitmap(props.Breedte, props.Hoogte)
        Dim g As Graphics = Graphics.FromImage(plaatImage)
        Dim bN As SolidBrush = New SolidBrush(props.TekstKleur)
        ' Light and dark copies of the plate colour, used by DrawKar for the raised edge of each
        ' character.
        Dim bL As SolidBrush = New SolidBrush(ControlPaint.Light(props.Kleur, 0.6))
        Dim bD As SolidBrush = New SolidBrush(ControlPaint.Dark(props.Kleur, 0.4))
        ' Dash-grouped text used by the long, rectangular, motor and American layouts. The
        ' bromfiets layouts replace it with the undashed text.
        Dim kentekenText As String = Format(kentekenString)

        'Font from embedded resource
        Dim kentekenFont As New PrivateFontCollection()
        ' Stays 1; only the long layout multiplies its font sizes by it.
        Dim fontFactor As Single = 1
        Dim fontData As Byte()
        ' American plates use their own embedded font, and every other format uses the kenteken
        ' font.
        If props.Formaat = KentekenPlaatProperties.PlaatFormaat.Amerikaans Then
            fontData = My.Resources.amerikaans
        Else
            fontData = My.Resources.kenteken
        End If
        ' AddMemoryFont takes a raw pointer, so the byte array is pinned to keep the garbage
        ' collector from moving it while the font collection uses it; the handle is freed only at
        ' the end.
        Dim fontHandle As System.Runtime.InteropServices.GCHandle = System.Runtime.InteropServices.GCHandle.Alloc(fontData, System.Runtime.InteropServices.GCHandleType.Pinned)
        kentekenFont.AddMemoryFont(fontHandle.AddrOfPinnedObject(), fontData.Length)

        ' High-quality and anti-aliased settings so the large glyphs and the rounded shapes have
        ' smooth edges before the image is scaled.
        g.InterpolationMode = InterpolationMode.High
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.CompositingQuality = CompositingQuality.HighQuality
        g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit

        ' Plate background in the plate colour, with corner arcs of 30 pixels diameter and no
        ' outline.
        DrawRoundedRectangle(g, New Rectangle(0, 0, props.Breedte, props.Hoogte), 30, New SolidBrush(props.Kleur), Nothing)

        'euro vlak
        If props.MetEuSymbool Then
            ' Fixed blue for the EU block, the same for every plate that has one.
            Dim euColor As Color = ColorTranslator.FromHtml("#1d4dc2")
            Dim euFactor As Single = 1
            Dim euImage As Bitmap = New Bitmap(My.Resources.eu)
            Dim euHoogte As Integer

            ' Motor plates are shorter than the 420-pixel rectangular plate, so the EU block and
            ' logo scale down by 286 / 420, about 0.68.
            If props.Formaat = KentekenPlaatProperties.PlaatFormaat.Motor Then
                euFactor = props.Hoogte / GetKentekenPlaatProperties(Soort.Euro_Rechthoekig).Hoogte
            End If

            ' On a long plate the block runs the full height less 5-pixel margins (220 gives 210).
            ' The other formats get half the height, e.g. 210 on a rectangular plate and 143 on a
            ' motor plate.
            If props.Formaat = KentekenPlaatProperties.PlaatFormaat.Lang Then
                euHoogte = props.Hoogte - 10
            Else
                euHoogte = props.Hoogte / 2
            End If

            'EUBlok
            DrawRoundedRectangle(g, New Rectangle(5, 5, 100 * euFactor, euHoogte), 30, New SolidBrush(euColor), Nothing)
            ' Covers the right-hand rounded corners of the block with a plain strip, so only its
            ' left side stays rounded against the plate edge.
            g.FillRectangle(New SolidBrush(euColor), 90 * euFactor, 5, 19 * euFactor, euHoogte)

            'ondergrond fix
            If props.Formaat = KentekenPlaatProperties.PlaatFormaat.Rechthoekig Or props.Formaat = KentekenPlaatProperties.PlaatFormaat.Motor Then
                ' Half-height blocks end inside the plate, so their bottom-left corner is squared
                ' off here.
                g.FillRectangle(New SolidBrush(euColor), 5, euHoogte - 5, 14, 10)
            End If

            'Euro Logo
            g.DrawImage(euImage, 20 * euFactor, 30 * euFactor, euImage.Width * euFactor, euImage.Height * euFactor)
            euImage.Dispose()
        End If

        'rand
        If props.Rand = KentekenPlaatProperties.RandSoort.Buitenkant Then

            ' A 7-pixel pen on a rectangle inset by 3 pixels, so the stroke, centred on the path,
            ' runs along the plate edge itself.
            DrawRoundedRectangle(g, New Rectangle(3, 3, props.Breedte - 7, props.Hoogte - 7), 30, Nothing, New Pen(New SolidBrush(props.RandKleur), 7))

        ElseIf props.Rand = KentekenPlaatProperties.RandSoort.NaarBinnen Then

            ' Inset by 8 pixels so the border sits inside the plate with some plate colour left
            ' around it.
            DrawRoundedRectangle(g, New Rectangle(8, 8, props.Breedte - 17, props.Hoogte - 16), 30, Nothing, New Pen(New SolidBrush(props.RandKleur), 7))

        End If

        ' Long plate: the whole formatted text is on one row, one character every 110 pixels.
        If props.Formaat = KentekenPlaatProperties.PlaatFormaat.Lang Then

            ' normaal liggend
            Dim kentekenFontGroot As Font = New Font(kentekenFont.Families(0), 105 * fontFactor, FontStyle.Bold)
            Dim kentekenFontAlternatiefGroot As Font = New Font(kentekenFont.Families(0), 35 * fontFactor, FontStyle.Bold)

            ' Pitch between character centres; a dash also takes a full pitch.
            Dim fontdy As Integer = 110
            Dim fontx As Integer = 188
            Dim fonty As Integer = 20

            If Not props.MetEuSymbool Then
                ' Without the EU block the text starts 55 pixels further left, at 133.
                fontx -= 55
            End If

            ' For "AB-12-34" the centres run from 188 to 188 + 7 * 110 = 958 on the 1040-wide
            ' plate.
            DrawString(g, kentekenText, kentekenFontGroot, bN, bD, bL, fontx, fonty, fontdy, Nothing)

            If (ophoogCode > 0) Then
                ' The extra code goes in the small font at the first dash's slot, e.g. 188 + 2 *
                ' 110 = 408 for "AB-12-34". With no dash, IndexOf returns -1 and it lands one
                ' pitch left of the first character.
                DrawKar(g, ophoogCode.ToString, kentekenFontAlternatiefGroot, bN, bD, bL, fontx + (kentekenText.IndexOf("-") * fontdy), fonty)
            End If
            ' Fonts are disposed within each branch.
            kentekenFontGroot.Dispose()
            kentekenFontAlternatiefGroot.Dispose()

        ElseIf props.Formaat = KentekenPlaatProperties.PlaatFormaat.Rechthoekig Then

            ' normaal staand
            Dim kentekenFontGroot As Font = New Font(kentekenFont.Families(0), 105, FontStyle.Bold)
            Dim kentekenFontAlternatiefGroot As Font = New Font(kentekenFont.Families(0), 35, FontStyle.Bold)

            Dim fontdy As Integer = 110
            ' Row centre lines: the top row uses 450 with the EU block and 400 without it, and the
            ' bottom row always uses 400.
            Dim fontdx As Integer = 450
            Dim fontdxnoEU As Integer = 400
            Dim fontY1 As Integer = 20
            Dim fontY2 As Integer = 225

            If Not props.MetEuSymbool Then
                fontdx = fontdxnoEU
            End If

            ' Only the first dash splits the text, giving the top line and the rest. Format
            ' leaves the text without a dash when it is empty or its mask has a single group; the
            ' whole text then goes on the top line.
            Dim streep As Integer = kentekenText.IndexOf("-")
            Dim regelboven As String = If(streep >= 0, kentekenText.Substring(0, streep), kentekenText)
            Dim regelonder As String = If(streep >= 0, kentekenText.Substring(streep + 1), "")

            ' The start x is the centre minus half the row's total pitch, so "AB" with the EU
            ' block starts at 450 - 2 * 110 / 2 = 340 and its characters sit at 340 and 450.
            DrawString(g, regelboven, kentekenFontGroot, bN, bD, bL, fontdx - (regelboven.Length * fontdy / 2), fontY1, fontdy, Nothing)
            ' The bottom row always uses the no-EU centre, since the half-height EU block covers
            ' only the top row.
            DrawString(g, regelonder, kentekenFontGroot, bN, bD, bL, fontdxnoEU - (regelonder.Length * fontdy / 2), fontY2, fontdy, Nothing)

            If (ophoogCode > 0) Then
                ' The extra code goes one pitch left of the first top-row character.
                DrawKar(g, ophoogCode.ToString, kentekenFontAlternatiefGroot, bN, bD, bL, fontdx - (regelboven.Length * fontdy / 2) - fontdy, fontY1)
            End If
            kentekenFontGroot.Dispose()
            kentekenFontAlternatiefGroot.Dispose()

        ElseIf props.Formaat = KentekenPlaatProperties.PlaatFormaat.Motor Then

            ' normaal staand
            Dim kentekenFontGroot As Font = New Font(kentekenFont.Families(0), 72, FontStyle.Bold)
            Dim kentekenFontAlternatiefGroot As Font = New Font(kentekenFont.Families(0), 24, FontStyle.Bold)

            ' Same layout as the rectangular plate with smaller fonts, pitch and row positions to
            ' fit the 420 by 286 plate.
            Dim fontdy As Integer = 75
            Dim fontdx As Integer = 278
            Dim fontdxNoEU As Integer = 247
            Dim fontY1 As Integer = 14
            Dim fontY2 As Integer = 154

            If Not props.MetEuSymbool Then
                fontdx = fontdxNoEU
            End If

            ' Splits at the first dash in the same way as the rectangular layout.
            Dim streep As Integer = kentekenText.IndexOf("-")
            Dim regelboven As String = If(streep >= 0, kentekenText.Substring(0, streep), kentekenText)
            Dim regelonder As String = If(streep >= 0, kentekenText.Substring(streep + 1), "")

            DrawString(g, regelboven, kentekenFontGroot, bN, bD, bL, fontdx - (regelboven.Length * fontdy / 2), fontY1, fontdy, Nothing)
            DrawString(g, regelonder, kentekenFontGroot, bN, bD, bL, fontdxNoEU - (regelonder.Length * fontdy / 2), fontY2, fontdy, Nothing)

            If (ophoogCode > 0) Then
                DrawKar(g, ophoogCode.ToString, kentekenFontAlternatiefGroot, bN, bD, bL, fontdx - (regelboven.Length * fontdy / 2) - fontdy, fontY1)
            End If
            kentekenFontGroot.Dispose()
            kentekenFontAlternatiefGroot.Dispose()

        ElseIf props.Formaat = KentekenPlaatProperties.PlaatFormaat.Amerikaans Then

            ' Regular weight, not the bold used by the other layouts, drawn in the American font.
            Dim kentekenFontGroot As Font = New Font(kentekenFont.Families(0), 140, Drawing.FontStyle.Regular)
            Dim kentekenFontAlternatiefGroot As Font = New Font(kentekenFont.Families(0), 40, Drawing.FontStyle.Regular)

            Dim fontdy As Integer = 75
            Dim fontx As Integer = 50
            Dim fonty As Integer = 0
            ' Only the dash is shifted, 30 pixels up; every other character stays at fonty.
            Dim uitzonderingen As New List(Of Tuple(Of Char, Integer))
            uitzonderingen.Add(Tuple.Create(Of Char, Integer)("-"c, -30))

            DrawString(g, kentekenText, kentekenFontGroot, bN, bD, bL, fontx, fonty, fontdy, uitzonderingen)

            If (ophoogCode > 0) Then
                ' The extra code sits at the first dash's slot and 20 pixels lower than the text.
                DrawKar(g, ophoogCode.ToString, kentekenFontAlternatiefGroot, bN, bD, bL, fontx + (kentekenText.IndexOf("-") * fontdy), fonty + 20)
            End If
            kentekenFontGroot.Dispose()
            kentekenFontAlternatiefGroot.Dispose()
        ElseIf props.Formaat = KentekenPlaatProperties.PlaatFormaat.BromfietsLiggend Then
            ' Undashed text padded with six spaces, so both three-character cuts below work even
            ' for short input. E.g. "D12BX" gives rows "D12" and "BX"; characters past the sixth
            ' are not drawn.
            kentekenText = BareFormat(kentekenString) & Space(6)
            Dim kentekenFontRegular As Font = New Font(kentekenFont.Families(0), 60, Drawing.FontStyle.Bold)
            Dim kentekenFontOphoogRegular As Font = New Font(kentekenFont.Families(0), 20, Drawing.FontStyle.Bold)

            Dim fontdy As Integer = 60
            Dim fontdx As Integer = 215
            Dim fontdxNoEu As Integer = 215
            Dim fontY1 As Integer = 20
            Dim fontY2 As Integer = 130
            ' Trim drops the padding so a short row is centred on its real length.
            Dim regelBoven As String = kentekenText.Substring(0, 3).Trim
            Dim regelOnder As String = kentekenText.Substring(3, 3).Trim

            ' Both rows are centred on 215, since this layout never has an EU block.
            DrawString(g, regelBoven, kentekenFontRegular, bN, bD, bL, fontdx - (regelBoven.Length * fontdy / 2), fontY1, fontdy, Nothing)
            DrawString(g, regelOnder, kentekenFontRegular, bN, bD, bL, fontdxNoEu - (regelOnder.Length * fontdy / 2), fontY2, fontdy, Nothing)

            If (ophoogCode > 0) Then
                ' On bromfiets plates the extra code has a fixed spot in the top-left corner.
                DrawKar(g, ophoogCode.ToString, kentekenFontOphoogRegular, bN, bD, bL, 30, 15)
            End If

            ' Fixed 30 by 30 hologram mark near the bottom-left of the plate.
            Dim brommerHologram As Bitmap = New Bitmap(My.Resources.brommerhologram)
            g.DrawImage(brommerHologram, 40, 170, 30, 30)
            brommerHologram.Dispose()
            kentekenFontRegular.Dispose()
            kentekenFontOphoogRegular.Dispose()

        ElseIf props.Formaat = KentekenPlaatProperties.PlaatFormaat.BromfietsStaand Then
            ' Same padding and three-plus-three split as the landscape layout, centred on 132 for
            ' the narrower plate.
            kentekenText = BareFormat(kentekenString) & Space(6)
            Dim kentekenFontRegular As Font = New Font(kentekenFont.Families(0), 60, Drawing.FontStyle.Bold)
            Dim kentekenFontOphoogRegular As Font = New Font(kentekenFont.Families(0), 20, Drawing.FontStyle.Bold)

            Dim fontdy As Integer = 60
            Dim fontdx As Integer = 132
            Dim fontdxNoEu As Integer = 132
            Dim fontY1 As Integer = 20
            Dim fontY2 As Integer = 230
            Dim regelBoven As String = kentekenText.Substring(0, 3).Trim
            Dim regelOnder As String = kentekenText.Substring(3, 3).Trim

            DrawString(g, regelBoven, kentekenFontRegular, bN, bD, bL, fontdx - (regelBoven.Length * fontdy / 2), fontY1, fontdy, Nothing)
            DrawString(g, regelOnder, kentekenFontRegular, bN, bD, bL, fontdxNoEu - (regelOnder.Length * fontdy / 2), fontY2, fontdy, Nothing)

            If (ophoogCode > 0) Then
                ' Fixed spot for the extra code between the two rows.
                DrawKar(g, ophoogCode.ToString, kentekenFontOphoogRegular, bN, bD, bL, 45, 167)
            End If

            Dim brommerHologram As Bitmap = New Bitmap(My.Resources.brommerhologram)
            g.DrawImage(brommerHologram, 60, 170, 30, 30)
            brommerHologram.Dispose()
            kentekenFontRegular.Dispose()
            kentekenFontOphoogRegular.Dispose()
        End If
        ' The graphics and font collection are released before the pinned handle is freed, so the
        ' font memory stays in place while the collection still refers to it.
        g.Dispose()
        kentekenFont.Dispose()
        fontHandle.Free()

        ' Everything above is in native plate pixels; only this call applies the requested width.
        Return ImageLib.ResizeImage(plaatImage, breedte, 0, True, "", False)

    End Function

    ''' <summary>
    ''' Draws characters left to right, one every dx pixels from x, where x is each character's
    ''' centre. The optional list gives per-character vertical offsets.
    ''' </summary>
    Private Shared Sub DrawString(ByVal g As Graphics, ByVal tekst As String, ByVal fnt As Font, ByVal bN As Brush, ByVal bD As Brush, ByVal bL As Brush, ByVal x As Integer, ByVal y As Integer, ByVal dx As Integer, ByVal Optional hoogteUitzonderingen As List(Of Tuple(Of Char, Integer)) = Nothing)
        For Each kar As Char In tekst
            Dim hoogte As Integer = 0
            If hoogteUitzonderingen IsNot Nothing Then
                For Each uitzondering As Tuple(Of Char, Integer) In hoogteUitzonderingen
                    ' The first matching entry wins; characters not in the list keep offset 0.
                    If uitzondering.Item1 = kar Then
                        hoogte = uitzondering.Item2
                        Exit For
                    End If
                Next
            End If
            ' The offset is added to y, so a negative value raises the character.
            DrawKar(g, kar, fnt, bN, bD, bL, x, y + hoogte)
            x += dx
        Next
    End Sub

    ''' <summary>
    ''' Centres kar on x by subtracting half its measured width, then draws a light copy 3 pixels
    ''' right and a dark copy 3 pixels left before the text-colour copy on top. This order leaves
    ''' only thin light and dark edges visible.
    ''' </summary>
    Private Shared Sub DrawKar(ByVal g As Graphics, ByVal kar As String, ByVal fnt As Font, ByVal bN As Brush, ByVal bD As Brush, ByVal bL As Brush, ByVal x As Integer, ByVal y As Integer)
        Dim dx As Integer = g.MeasureString(kar, fnt).Width / 2
        g.DrawString(kar, fnt, bL, x + 3 - dx, y)
        g.DrawString(kar, fnt, bD, x - 3 - dx, y)
        g.DrawString(kar, fnt, bN, x - dx, y)
    End Sub

    ''' <summary>
    ''' Builds one path with a quarter arc of diameter d in each corner and fills and/or outlines
    ''' it. Either brush or pen may be Nothing to skip that step.
    ''' </summary>
    Private Shared Sub DrawRoundedRectangle(ByVal g As Graphics, ByVal r As Rectangle, ByVal d As Single, ByVal b As Brush, ByVal p As Pen)
        Dim gp As New GraphicsPath

        ' Arcs run clockwise from top-left; GraphicsPath joins each arc's end to the next arc's
        ' start with straight edges.
        gp.AddArc(r.X, r.Y, d, d, 180, 90)
        gp.AddArc(r.X + r.Width - d, r.Y, d, d, 270, 90)
        gp.AddArc(r.X + r.Width - d, r.Y + r.Height - d, d, d, 0, 90)
        gp.AddArc(r.X, r.Y + r.Height - d, d, d, 90, 90)
        ' Closing line up the left side between the last arc and the first one.
        gp.AddLine(r.X, r.Y + r.Height - d, r.X, (r.Y + d / 2))
        If b IsNot Nothing Then
            g.FillPath(b, gp)
        End If
        If p IsNot Nothing Then
            g.DrawPath(p, gp)
        End If
    End Sub

    ''' <summary>
    ''' Builds a new property set on each call, from fixed values per Soort. A value not listed gets
    ''' only its Soort set, and the other fields keep the new object's values.
    ''' </summary>
    Private Shared Function GetKentekenPlaatProperties(ByVal soort As Soort) As KentekenPlaatProperties

        Dim properties As New KentekenPlaatProperties
        properties.Soort = soort
        Select Case soort

            ' Long plate, 1040 by 220 native pixels, with the outer border and the EU block. Of
            ' all the types, only the five Euro_ values set MetEuSymbool to True.
            Case Soort.Euro_Lang 'oud Nederlands Euro format lang
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Lang
                properties.Breedte = 1040
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#ddc53c") 'Yellow gold
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = True

            ' Same values as Euro_Lang.
            Case Soort.Euro_Lang_Luxe

                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Lang
                properties.Breedte = 1040
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#ddc53c") 'Yellow gold
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = True


            ' Rectangular plate, 680 by 420; the text goes on two rows.
            Case Soort.Euro_Rechthoekig 'oud Nederlands Euro format rechthoekig
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Rechthoekig
                properties.Breedte = 680
                properties.Hoogte = 420
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#ddc53c")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = True


            Case Soort.Euro_Rechthoekig_Luxe 'oud Nederlands Euro format rechthoekig
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Rechthoekig
                properties.Breedte = 680
                properties.Hoogte = 420
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#ddc53c")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = True


            ' Motor plate, 420 by 286; two rows, with the EU block scaled by the motor factor.
            Case Soort.Euro_Motor 'oud Nederlands Euro format motor
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Motor
                properties.Breedte = 420
                properties.Hoogte = 286
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#ddc53c")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = True


            ' American format, 620 by 220, with no border, so RandKleur is never set or used.
            Case Soort.Amerikaans 'Amerikaans formaat
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Amerikaans
                properties.Breedte = 620
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#ddc53c")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Geen
                properties.MetEuSymbool = False

            ' Landscape bromfiets plate, 290 by 250, with the inset border.
            Case Soort.BromfietsLiggend
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.BromfietsLiggend
                properties.Breedte = 290
                properties.Hoogte = 250
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#ddc53d")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.NaarBinnen
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False


            ' Portrait bromfiets plate, 200 by 350.
            Case Soort.BromfietsStaand
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.BromfietsStaand
                properties.Breedte = 200
                properties.Hoogte = 350
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#ddc53d")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.NaarBinnen
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False


            ' Bromfiets layout with a different background, white text and white border.
            Case Soort.SnorfietsLiggend
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.BromfietsLiggend
                properties.Breedte = 290
                properties.Hoogte = 250
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#4b77c0")
                properties.TekstKleur = Color.White
                properties.Rand = KentekenPlaatProperties.RandSoort.NaarBinnen
                properties.RandKleur = Color.White
                properties.MetEuSymbool = False


            Case Soort.SnorfietsStaand
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.BromfietsStaand
                properties.Breedte = 200
                properties.Hoogte = 350
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#4b77c0")
                properties.TekstKleur = Color.White
                properties.Rand = KentekenPlaatProperties.RandSoort.NaarBinnen
                properties.RandKleur = Color.White
                properties.MetEuSymbool = False



            ' Same sizes as the yellow types, without the EU block.
            Case Soort.Wit_Lang 'wit instelling
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Lang
                properties.Breedte = 1040
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#eeeeee")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False


            Case Soort.Wit_Lang_Luxe
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Lang
                properties.Breedte = 1040
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#eeeeee")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            Case Soort.Wit_Rechthoekig 'witte instelling
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Rechthoekig
                properties.Breedte = 680
                properties.Hoogte = 420
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#eeeeee")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False


            Case Soort.Wit_Rechthoekig_Luxe 'witte instelling
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Rechthoekig
                properties.Breedte = 680
                properties.Hoogte = 420
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#eeeeee")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            Case Soort.Wit_Motor 'witte instelling
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Motor
                properties.Breedte = 420
                properties.Hoogte = 286
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#eeeeee")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            Case Soort.Wit_Amerikaans 'witte instelling
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Amerikaans
                properties.Breedte = 620
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#eeeeee")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Geen
                properties.MetEuSymbool = False

            Case Soort.Wit_BromfietsLiggend
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.BromfietsLiggend
                properties.Breedte = 290
                properties.Hoogte = 250
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#eeeeee")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.NaarBinnen
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False


            Case Soort.Wit_BromfietsStaand
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.BromfietsStaand
                properties.Breedte = 200
                properties.Hoogte = 350
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#eeeeee")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.NaarBinnen
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            ' Historical types draw no border and no EU block, with white text.
            Case Soort.Historisch_Lang 'historisch blauw
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Lang
                properties.Breedte = 1040
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#463989")
                properties.TekstKleur = Color.White
                properties.Rand = KentekenPlaatProperties.RandSoort.Geen
                properties.MetEuSymbool = False

            Case Soort.Historisch_Lang_Luxe 'historisch blauw
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Lang
                properties.Breedte = 1040
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#463989")
                properties.TekstKleur = Color.White
                properties.Rand = KentekenPlaatProperties.RandSoort.Geen
                properties.MetEuSymbool = False

            Case Soort.Historisch_Rechthoekig 'historisch blauw
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Rechthoekig
                properties.Breedte = 680
                properties.Hoogte = 420
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#463989")
                properties.TekstKleur = Color.White
                properties.Rand = KentekenPlaatProperties.RandSoort.Geen
                properties.MetEuSymbool = False

            Case Soort.Historisch_Rechthoekig_Luxe 'historisch blauw
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Rechthoekig
                properties.Breedte = 680
                properties.Hoogte = 420
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#463989")
                properties.TekstKleur = Color.White
                properties.Rand = KentekenPlaatProperties.RandSoort.Geen
                properties.MetEuSymbool = False

            Case Soort.Historisch_Amerikaans 'historisch blauw
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Amerikaans
                properties.Breedte = 620
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#463989")
                properties.TekstKleur = Color.White
                properties.Rand = KentekenPlaatProperties.RandSoort.Geen
                properties.MetEuSymbool = False

            Case Soort.Historisch_Motor 'historisch blauw
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Motor
                properties.Breedte = 420
                properties.Hoogte = 286
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#463989")
                properties.TekstKleur = Color.White
                properties.Rand = KentekenPlaatProperties.RandSoort.Geen
                properties.MetEuSymbool = False

            ' Dealer types follow the white set's sizes, borders and EU setting, with their own
            ' background.
            Case Soort.Handelaar_Lang
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Lang
                properties.Breedte = 1040
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#00a288")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            Case Soort.Handelaar_Rechthoekig
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Rechthoekig
                properties.Breedte = 680
                properties.Hoogte = 420
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#00a288")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            Case Soort.Handelaar_Motor
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Motor
                properties.Breedte = 420
                properties.Hoogte = 286
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#00a288")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            Case Soort.Handelaar_Amerikaans
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Amerikaans
                properties.Breedte = 620
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#00a288")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Geen
                properties.MetEuSymbool = False

            Case Soort.Handelaar_BromfietsLiggend
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.BromfietsLiggend
                properties.Breedte = 290
                properties.Hoogte = 250
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#00a288")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.NaarBinnen
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False


            Case Soort.Handelaar_BromfietsStaand
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.BromfietsStaand
                properties.Breedte = 200
                properties.Hoogte = 350
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#00a288")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.NaarBinnen
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            ' Taxi types have the same borders and sizes as the white set, in their own colour.
            Case Soort.Taxi_Lang 'taxi lichtblauw
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Lang
                properties.Breedte = 1040
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#2c8afe")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            Case Soort.Taxi_Lang_Luxe 'taxi lichtblauw
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Lang
                properties.Breedte = 1040
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#2c8afe")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            Case Soort.Taxi_Rechthoekig 'taxi lichtblauw
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Rechthoekig
                properties.Breedte = 680
                properties.Hoogte = 420
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#2c8afe")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            Case Soort.Taxi_Rechthoekig_Luxe 'taxi lichtblauw
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Rechthoekig
                properties.Breedte = 680
                properties.Hoogte = 420
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#2c8afe")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Buitenkant
                properties.RandKleur = Color.Black
                properties.MetEuSymbool = False

            Case Soort.Taxi_Amerikaans 'taxi lichtblauw
                properties.Formaat = KentekenPlaatProperties.PlaatFormaat.Amerikaans
                properties.Breedte = 620
                properties.Hoogte = 220
                properties.Kleur = System.Drawing.ColorTranslator.FromHtml("#2c8afe")
                properties.TekstKleur = Color.Black
                properties.Rand = KentekenPlaatProperties.RandSoort.Geen
                properties.MetEuSymbool = False


        End Select
        ' The caller gets a fresh object, so changing it does not affect any other plate.
        Return properties
    End Function

End Class
