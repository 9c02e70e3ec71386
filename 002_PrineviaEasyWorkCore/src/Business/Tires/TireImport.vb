' Parses a tire article number into width, ratio, diameter, speed, category and vendor, next to
' the article data the caller passes in. The constructor stores the caller's values, zeroes the
' parsed fields and clears m_ok. It then runs the parser chosen by methode through
' VulGegevensUitArtikelnummer into VulMethode_Old, so all parsing is finished before construction
' returns. Callers read the results through the read-only properties, checking BandOK first.
' VulMethode, with GetSpeed and GetCategorie, is a template-driven parser that also resolves the
' vendor code in the database at m_connectionstring.
Imports Prinevia.EasyWork.Core.Data.WebCatalog.DboTire
Imports Prinevia.QuickORM.Legacy

Namespace Business.Tires
Public Class TireImport

    Private m_internartikelnummer As Integer
    Private m_artikelnummer As String
    Private m_artikelgroep As Integer
    Private m_breedte As Integer
    Private m_verhouding As Integer
    Private m_diameter As Integer
    Private m_snelheid As String
    Private m_categorie As String
    Private m_fabrikant As String
    Private m_artikelgroepOmschrijving As String
    Private m_omschrijving As String
    Private m_brutoprijs As Double
    ''' <summary>
    ''' True only after a parser has filled the dimensions; stays False when methode matches no case
    ''' or the article number does not fit.
    ''' </summary>
    Private m_ok As Boolean
    ''' <summary>
    ''' Used only by VulMethode to translate a vendor code through DboTireVendor.
    ''' </summary>
    Private m_connectionstring As String

    Public Sub New(artikelNummerIntern As Integer, _
                   artikelNummer As String, _
                   artikelGroep As Integer, _
                   artikelOmschrijving As String, _
                   artikelGroepOmschrijving As String, _
                   artikelGroepFabrikant As String, _
                   artikelBruto As Double, _
                   methode As Integer, _
                   connectionString As String)

        m_internartikelnummer = artikelNummerIntern
        m_artikelnummer = artikelNummer
        m_artikelgroep = artikelGroep
        m_omschrijving = artikelOmschrijving
        m_fabrikant = artikelGroepFabrikant
        m_artikelgroepOmschrijving = artikelGroepOmschrijving
        m_brutoprijs = artikelBruto

        ' Parsed fields start at zero or empty so a failed parse leaves neutral values, though a
        ' parser may still fill some before giving up.
        m_breedte = 0
        m_verhouding = 0
        m_diameter = 0
        m_snelheid = String.Empty
        m_categorie = String.Empty

        m_connectionstring = connectionString

        ' Cleared before parsing so any early exit reports failure; a non-numeric block reaching
        ' Integer.Parse throws instead and escapes the constructor.
        m_ok = False
        VulGegevensUitArtikelnummer(methode)

    End Sub

    Private Sub VulGegevensUitArtikelnummer(methode As Integer)
        VulMethode_Old(methode)
    End Sub

    ''' <summary>
    ''' Tries each template in order against the article number, position by position; every branch
    ''' taken after a template passes leaves the loop, so only the first template whose literal
    ''' characters fit is used. For example "B@@@##$$%***-&amp;&amp;" on "B2055516V123-AB" gives
    ''' width 205, ratio 55, diameter 16, speed V and vendor code AB.
    ''' </summary>
    Private Sub VulMethode(soort As Integer)
        Dim patronen() As String = {
            "B@@@##$$%***-&&",
            "B@@@##$$%****-&&",
            "B@@@##$$%*****-&&",
            "B@@@##$$%******-&&",
            "BM@@@##$$%*****-&&",
            "@@@.##.$$.%%%%.^.**.&&&",
            "@@@.##.$$.%%%.^.**.&&&",
            "@@@.##.$$.%%%%.^.&&&",
            "@@@.##.$$.%%%.^.&&&",
            "B@@@.##.$$.%%.*******&&",
            "B@@@##$$^^&&&",
            "B@@@.##.$$.%%.******.&&",
            "&& @@@*##*R$$",
            "&&@@@*##*R $$%*",
            "&&@@@*##*R$$%*",
            "@@@ ##*R $$%",
            "&& @@@*##*$$"
        }

        '@ = cijfer en te onthouden op plaats 1
        '# = cijfer en te onthouden op plaats 2
        '$ = cijfer en te onthouden op plaats 3
        '% = cijfer en te onthouden op plaats 4
        '^ = letter en teonthouden op plaats 1
        '* = verwijderen
        '& = teonthouden op plaats 2'
        Dim bekende As String = "@#$%^&"

        Dim ok As Boolean

        Dim plaats1 As String = String.Empty
        Dim plaats2 As String = String.Empty
        Dim plaats3 As String = String.Empty
        Dim plaats4 As String = String.Empty
        Dim plaats5 As String = String.Empty
        Dim plaats6 As String = String.Empty

        Dim teller As Integer
        For teller = 0 To patronen.Length - 1

            plaats1 = String.Empty
            plaats2 = String.Empty
            plaats3 = String.Empty
            plaats4 = String.Empty
            plaats5 = String.Empty
            plaats6 = String.Empty

            m_ok = False
            ok = True

            ' Only positions inside the article number are compared: article characters past the
            ' template count as '*', and template characters past the article are never checked,
            ' so a short article can pass with empty blocks that then fail in Integer.Parse.
            For i As Integer = 0 To m_artikelnummer.Length - 1

                Dim teken As String
                teken = m_artikelnummer.Substring(i, 1).ToUpper

                Dim patroonteken As String
                If patronen(teller).Length > i Then
                    patroonteken = patronen(teller).Substring(i, 1).ToUpper
                Else
                    patroonteken = "*"
                End If

                If patroonteken = "*" Then Continue For
                ' Literals such as B, '-', '.', R and spaces must match exactly, but any character
                ' under a marker is collected without a digit or letter check, leaving
                ' Integer.Parse to reject non-digits.
                If teken = patroonteken Then Continue For

                'Een teken werd niet herkend
                If bekende.IndexOf(patroonteken) < 0 Then
                    ok = False
                    Exit For
                End If

                Select Case patroonteken
                    Case "@"
                        plaats1 &= teken
                    Case "#"
                        plaats2 &= teken
                    Case "$"
                        plaats3 &= teken
                    Case "%"
                        plaats4 &= teken
                    Case "^"
                        plaats5 &= teken
                    Case "&"
                        plaats6 &= teken
                End Select

            Next

            If ok Then
                'Pattern werd gevonden

                m_breedte = Integer.Parse(plaats1)
                m_verhouding = Integer.Parse(plaats2)
                ' A ratio block of "00" parses to 0 and is stored as 80.
                If m_verhouding = 0 Then m_verhouding = 80
                m_diameter = Integer.Parse(plaats3)
                m_snelheid = plaats4

                ' Templates without a '%' block leave the speed empty, so GetSpeed looks for it in
                ' the description.
                If String.IsNullOrEmpty(m_snelheid) Then
                    m_snelheid = GetSpeed(m_omschrijving)
                End If

                m_categorie = plaats5
                m_fabrikant = plaats6

                If String.IsNullOrEmpty(m_fabrikant) Then

                    ' With no '&' vendor block, only these words in the article number, matched
                    ' case-sensitively, supply the vendor code ME; otherwise m_ok stays False.
                    If m_artikelnummer.IndexOf("METESPORT") >= 0 Or
                        m_artikelnummer.IndexOf("METEOR") >= 0 Or
                        m_artikelnummer.IndexOf("CRUISER") >= 0 Then

                        m_fabrikant = "ME"
                        m_ok = True

                    End If

                Else
                    m_ok = True
                End If

                ' A match without a vendor ends the search as a failure instead of trying later
                ' templates.
                If Not m_ok Then Exit For

                'Fabrikant moet vertaald worden naar een VendorCode
                m_fabrikant = Data.WebCatalog.DboTireVendor.GetTireVendorByVendorCode(m_connectionstring, m_fabrikant)
                ' An unknown vendor code clears m_ok, but the category is still worked out before
                ' the loop ends.
                If String.IsNullOrEmpty(m_fabrikant) Then m_ok = False

                ' Only '^' positions fill the category, so W, VW or Z come from the article
                ' number; anything else, empty included, falls back to scanning the uppercased
                ' description.
                If m_categorie = "W" Or m_categorie = "VW" Then
                    m_categorie = "Winterbanden"
                ElseIf m_categorie = "Z" Then
                    m_categorie = "Zomerbanden"
                Else
                    m_categorie = GetCategorie(m_omschrijving.ToUpper)
                End If

                'Er wordt besloten om geen lege categorieen te aanvaarden
                If Not String.IsNullOrEmpty(m_categorie) Then Exit For
                ' An empty category is stored as Algemeen; returning here ends the search just as
                ' Exit For does above.
                m_categorie = "Algemeen"
                Return
            End If

        Next
    End Sub

    ''' <summary>
    ''' The substring search is case-sensitive, so the caller passes uppercased text; the first
    ''' winter keyword found gives Winterbanden, and none gives an empty string that VulMethode
    ''' turns into Algemeen.
    ''' </summary>
    Private Function GetCategorie(tekst As String) As String
        Dim typesWinter() As String = {"ALPIN", "ALASKA", "KRISALP", "WINHAWK", "EAGLE UG", "WINTER", "SNOW"}
        For i As Integer = 0 To typesWinter.Length - 1
            If tekst.IndexOf(typesWinter(i)) >= 0 Then
                Return "Winterbanden"
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Slides a window the size of each template over the uppercased description, padded with
    ''' spaces so a match at the very end still fits. In a template '0' needs a digit, 'S' a letter
    ''' from the listed set, and any other character must match itself. The first fit returns the
    ''' window minus its first and last character, so "Tyre 91V XL" gives "91V" through " 00S "; no
    ''' fit returns an empty string.
    ''' </summary>
    Private Function GetSpeed(tekst As String) As String
        Dim templates As String() = {" 000S ", " 00S ", ".000S ", ".00S "}
        Dim trackingtekst As String = String.Empty
        Dim trackingblock As String = String.Empty
        Dim teken As String = String.Empty
        Dim ok = False

        For i As Integer = 0 To templates.Length - 1
            trackingtekst = (tekst & Space(templates(i).Length)).ToUpper
            For x As Integer = 0 To tekst.Length
                trackingblock = trackingtekst.Substring(x, templates(i).Length)
                For z As Integer = 0 To trackingblock.Length - 1
                    teken = trackingblock.Substring(z, 1)
                    ok = True
                    Select Case templates(i).Substring(z, 1)
                        Case "0"
                            If teken < "0" Or teken > "9" Then
                                ok = False
                            End If
                        Case "S"
                            If "EYGRHALUQWXFCMDOPVSTBNZ".IndexOf(teken) >= 0 Then
                            Else
                                ok = False
                            End If
                        Case Else
                            If teken <> templates(i).Substring(z, 1) Then
                                ok = False
                            End If
                    End Select
                    If Not ok Then Exit For
                Next
                If ok Then
                    Return trackingblock.Substring(1, trackingblock.Length - 2)
                End If
            Next
        Next

        Return ""

    End Function

    ''' <summary>
    ''' Positional parser chosen by soort: 1 reads fixed columns, 2 reads dot-separated fields, and
    ''' any other value leaves the parsed fields at their defaults with m_ok False.
    ''' </summary>
    Private Sub VulMethode_Old(soort As Integer)
        'Deze methode werkt maar voor bepaalde types van bandgegevens.
        'Daarom worden verschillende methodes gebruikt registreren de verschillende templates

        Select Case soort

            Case 1

                Dim subtekst As String
                Dim offset As Integer = 0
                ' A second character M sets the winter category and shifts the columns one place
                ' right.
                If m_artikelnummer.Substring(1, 1).ToUpper = "M" Then
                    m_categorie = "Winterbanden"
                    offset = 1
                Else
                    m_categorie = "Algemeen"
                End If

                If m_omschrijving.ToUpper.IndexOf("WINTRAC") >= 0 Then
                    m_categorie = "Winterbanden"
                End If

                ' The eight characters after the leading one (and the M) hold 3 width, 2 ratio, 2
                ' diameter and 1 speed character, so "B2055516V" and "BM2055516V" both give
                ' 205/55/16/V; the padding keeps Substring in range but hands blanks to
                ' Integer.Parse for short numbers.
                subtekst = ((m_artikelnummer & Space(8)).Substring(1 + offset, 8))
                m_breedte = Integer.Parse(subtekst.Substring(0, 3))
                m_verhouding = Integer.Parse(subtekst.Substring(3, 2))
                m_diameter = Integer.Parse(subtekst.Substring(5, 2))
                m_snelheid = subtekst.Substring(7, 1)

                m_ok = True

            Case 2

                ' Only numbers that start with B and have a dot at index 4, that is a
                ' three-character width, are handled; others leave m_ok False.
                If m_artikelnummer.Length > 4 AndAlso m_artikelnummer.Substring(0, 1).ToUpper = "B" AndAlso m_artikelnummer.Substring(4, 1) = "." Then

                    'BV. B215.4518.Y.50.A-XL-BR
                    Dim subtekst As String = m_artikelnummer.Substring(1)
                    Dim pos = subtekst.IndexOf(".")
                    m_breedte = Integer.Parse(subtekst.Substring(0, pos))
                    subtekst = subtekst.Substring(pos + 1)

                    'BV. 4518.Y.50.A-XL-BR
                    pos = subtekst.IndexOf(".")
                    ' Without a dot after the width the ratio ends at R, so "B205.55R16" gives
                    ' ratio 55, then diameter 16 and no speed; with neither, the sub exits with
                    ' only the width set and m_ok False.
                    If pos < 0 Then
                        'Def. MET speciaal veld "R"
                        pos = subtekst.IndexOf("R")
                        If pos < 0 Then
                            Exit Sub
                        End If
                    End If
                    m_verhouding = Integer.Parse(subtekst.Substring(0, pos))
                    subtekst = subtekst.Substring(pos + 1)

                    'BV.  50.A-XL-BR
                    pos = subtekst.IndexOf(".")
                    ' Fields after the diameter are optional, and whatever follows the speed
                    ' decides the category below; "B205.55.16.V.W" gives 205/55/16, speed V and
                    ' Winterbanden.
                    If pos < 0 Then
                        m_diameter = Integer.Parse(subtekst)
                        subtekst = ""
                    Else
                        m_diameter = Integer.Parse(subtekst.Substring(0, pos))
                        subtekst = subtekst.Substring(pos + 1)

                        'BV. A-XL-BR
                        pos = subtekst.IndexOf(".")
                        If pos < 0 Then
                            m_snelheid = subtekst
                            subtekst = ""
                        Else
                            m_snelheid = subtekst.Substring(0, pos)
                            subtekst = subtekst.Substring(pos + 1)
                        End If
                    End If

                    ' The first check that holds wins: a remainder starting with W or VW, then
                    ' WINTER, WINTRAC or SNOW in the description, otherwise Algemeen.
                    If subtekst.Length > 0 AndAlso subtekst.Substring(0, 1).ToUpper = "W" Then
                        m_categorie = "Winterbanden"
                    ElseIf subtekst.Length > 1 AndAlso subtekst.Substring(0, 2).ToUpper = "VW" Then
                        m_categorie = "Winterbanden"
                    ElseIf m_omschrijving.ToUpper.IndexOf("WINTER") >= 0 Then
                        m_categorie = "Winterbanden"
                    ElseIf m_omschrijving.ToUpper.IndexOf("WINTRAC") >= 0 Then
                        m_categorie = "Winterbanden"
                    ElseIf m_omschrijving.ToUpper.IndexOf("SNOW") >= 0 Then
                        m_categorie = "Winterbanden"
                    Else
                        m_categorie = "Algemeen"
                    End If

                    'Fabrikant op verkeerde plaats
                    If m_artikelgroepOmschrijving.ToLower.IndexOf(" banden") > 0 Then
                        m_fabrikant = m_artikelgroepOmschrijving.Substring(0, m_artikelgroepOmschrijving.ToLower.IndexOf(" banden")).Trim
                    End If

                    m_ok = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Read this before the parsed properties; when False they may be zero, empty or only partly
    ''' filled.
    ''' </summary>
    Public ReadOnly Property BandOK As Boolean
        Get
            Return m_ok
        End Get
    End Property

    Public ReadOnly Property InternArtikelnummer As Integer
        Get
            Return m_internartikelnummer
        End Get
    End Property

    Public ReadOnly Property Artikelnummer As String
        Get
            Return m_artikelnummer
        End Get
    End Property

    Public ReadOnly Property Artikelgroep As Integer
        Get
            Return m_artikelgroep
        End Get
    End Property

    Public ReadOnly Property Breedte As Integer
        Get
            Return m_breedte
        End Get
    End Property

    Public ReadOnly Property Verhouding As Integer
        Get
            Return m_verhouding
        End Get
    End Property

    Public ReadOnly Property Diameter As Integer
        Get
            Return m_diameter
        End Get
    End Property

    Public ReadOnly Property Snelheid As String
        Get
            Return m_snelheid
        End Get
    End Property

    Public ReadOnly Property Categorie As String
        Get
            Return m_categorie
        End Get
    End Property

    Public ReadOnly Property Fabrikant As String
        Get
            Return m_fabrikant
        End Get
    End Property

    Public ReadOnly Property Omschrijving As String
        Get
            Return m_omschrijving
        End Get
    End Property

    Public ReadOnly Property Brutoprijs As Double
        Get
            Return m_brutoprijs
        End Get
    End Property

End Class
End Namespace
