' Extracts the breedte, verhouding, diameter, snelheid, categorie and fabrikant parts of an
' article number by matching it against position masks, then builds an EwBand_old from them. The
' constructor loads the mask, category, category-keyword and manufacturer tables once and keeps
' them, so later database changes are not seen by an existing instance. GetBandFromArtikel tries
' each mask in table order. For a matching mask it fills a blank snelheid from the description via
' GetSpeed, picks a category with GetCategorie, and lets GetFabrikant replace that category. It
' returns the first band whose IsOk is true. A log of these decisions travels with the returned
' band.
Imports System.Text
Imports Prinevia.QuickORM

Public Class EwBandenManager

    Private m_connString As String
    Private m_dtBandenMasks As DataTable
    Private m_dtBandenCategorie As DataTable
    Private m_dtBandenCategorieKeywords As DataTable
    Private m_dtBandenFabrikanten As DataTable
    ''' <summary>
    ''' Category used when no article prefix, aanduiding or description keyword selects one; set
    ''' once by GetDefaultCategorie.
    ''' </summary>
    Private m_defCategorie As Integer

    ''' <summary>
    ''' Placeholder characters in a mask: an article character under one of these is appended to the
    ''' matching part, while MASK_JOKER accepts any character without capturing it.
    ''' </summary>
    Private Const MASK_BREEDTE = "@"
    Private Const MASK_VERHOUDING = "#"
    Private Const MASK_DIAMETER = "$"
    Private Const MASK_SNELHEID = "%"
    Private Const MASK_CATEGORIE = "^"
    Private Const MASK_FABRIKANT = "&"
    Private Const MASK_JOKER = "*"

    Public Sub New(connString As String)
        m_connString = connString
        m_dtBandenMasks = New ExtSqlCommand(My.Resources.BandenSql.GetBandenMasks, False, m_connString).ExecuteDataTable()
        m_dtBandenCategorie = New ExtSqlCommand(My.Resources.BandenSql.GetBandenCategorie, False, m_connString).ExecuteDataTable()
        m_dtBandenCategorieKeywords = New ExtSqlCommand(My.Resources.BandenSql.GetBandenCategorieKeywords, False, m_connString).ExecuteDataTable()
        m_dtBandenFabrikanten = New ExtSqlCommand(My.Resources.BandenSql.GetBandenFabrikanten, False, m_connString).ExecuteDataTable()
        m_defCategorie = GetDefaultCategorie()
    End Sub

    ''' <summary>
    ''' Returns the bcat_ID of the first category row flagged bcat_Default, scanning in table order;
    ''' with no flagged row the category is 1.
    ''' </summary>
    Private Function GetDefaultCategorie() As Integer
        For Each row As DataRow In m_dtBandenCategorie.Rows
            If CBool(row("bcat_Default")) Then
                Return CInt(row("bcat_ID"))
            End If
        Next
        Return 1
    End Function

    ''' <summary>
    ''' Returns the band from the first mask that fits the article number, yields numeric breedte,
    ''' verhouding and diameter, and passes IsOk; otherwise a band with zero sizes, empty texts and
    ''' category -1.
    ''' </summary>
    Public Function GetBandFromArtikel(ByVal artikelnr As String, ByVal omschrijving As String) As EwBand_old
        Dim strBreedte As String = String.Empty
        Dim strVerhouding As String = String.Empty
        Dim strDiameter As String = String.Empty
        Dim strSnelheid As String = String.Empty
        Dim strCategorie As String = String.Empty
        Dim strFabrikant As String = String.Empty

        For Each row As DataRow In m_dtBandenMasks.Rows

            ' Parts are reset per mask so text captured by a rejected mask never carries into the
            ' next one.
            strBreedte = String.Empty
            strVerhouding = String.Empty
            strDiameter = String.Empty
            strSnelheid = String.Empty
            strCategorie = String.Empty
            strFabrikant = String.Empty

            Dim match As Boolean = True

            ' Aanwezige patroon is van de maximum lengte tov de artikellengte
            For i As Integer = 0 To artikelnr.Length - 1

                Dim artikelChar As String = artikelnr.Substring(i, 1).ToUpper
                Dim maskChar As String

                ' Mask character selecteren.,., als artikellengte groter is hardcoded mask char
                If row("bmsk_Mask").ToString.Length > i Then
                    maskChar = row("bmsk_Mask").ToString.Substring(i, 1).ToUpper
                Else
                    maskChar = MASK_JOKER
                End If

                ' Mask evalueren met character
                If maskChar <> MASK_JOKER And artikelChar <> maskChar Then
                    Select Case maskChar
                        Case MASK_BREEDTE : strBreedte &= artikelChar
                        Case MASK_VERHOUDING : strVerhouding &= artikelChar
                        Case MASK_DIAMETER : strDiameter &= artikelChar
                        Case MASK_SNELHEID : strSnelheid &= artikelChar
                        Case MASK_CATEGORIE : strCategorie &= artikelChar
                        Case MASK_FABRIKANT : strFabrikant &= artikelChar
                        Case Else
                            match = False
                            Exit For
                    End Select
                End If

            Next

            If match Then

                ' The log is built per matching mask and only attached to the band that is
                ' returned.
                Dim sbLog As New StringBuilder()
                sbLog.AppendLine(String.Format("Artikelnummer  : {0}  Omschrijving: {1}", artikelnr, omschrijving))
                sbLog.AppendLine(String.Format("Gebruikte mask : {0}", row("bmsk_Mask")))
                sbLog.AppendLine(String.Format("Breedte       {0}: {1}", MASK_BREEDTE, strBreedte))
                sbLog.AppendLine(String.Format("Verhouding    {0}: {1}", MASK_VERHOUDING, strVerhouding))
                sbLog.AppendLine(String.Format("Diameter      {0}: {1}", MASK_DIAMETER, strDiameter))
                sbLog.AppendLine(String.Format("Snelheid      {0}: {1}", MASK_SNELHEID, strSnelheid))
                sbLog.AppendLine(String.Format("Categorie     {0}: {1}", MASK_CATEGORIE, strCategorie))
                sbLog.AppendLine(String.Format("Fabrikant     {0}: {1}", MASK_FABRIKANT, strFabrikant))
                sbLog.AppendLine()

                Dim strSpeed As String
                strSpeed = strSnelheid.Trim
                ' A snelheid taken from the mask wins; only a blank one makes the description get
                ' searched.
                If String.IsNullOrEmpty(strSpeed) Then
                    strSpeed = GetSpeed(omschrijving)
                End If
                sbLog.AppendLine(String.Format("Snelheid       : {0}", strSpeed))

                Dim iCategorie As Integer
                iCategorie = GetCategorie(artikelnr, strCategorie.Trim, omschrijving.ToUpper, sbLog, m_defCategorie)

                Dim strFabrikantNaam As String
                ' GetFabrikant takes iCategorie ByRef and replaces it when the manufacturer has a
                ' fixed category, so this call must come after GetCategorie and before the band is
                ' built.
                strFabrikantNaam = GetFabrikant(strFabrikant, iCategorie)
                sbLog.AppendLine(String.Format("Fabrikant      : {0}", strFabrikantNaam))

                ' Breedte, verhouding and diameter must be digits here. Empty or non-numeric
                ' text rejects this mask, and the search moves on to the next mask.
                Dim iBreedte, iVerhouding, iDiameter As Integer
                If Integer.TryParse(strBreedte, iBreedte) AndAlso Integer.TryParse(strVerhouding, iVerhouding) AndAlso Integer.TryParse(strDiameter, iDiameter) Then
                    Dim band As EwBand_old = New EwBand_old(iBreedte, iVerhouding, iDiameter, strSpeed, iCategorie, strFabrikantNaam, CStr(row("bmsk_Mask"))) With {.Log = sbLog.ToString()}

                    ' A band that fails IsOk does not end the search; the next mask is tried.
                    If band.IsOk Then
                        Return band
                    End If
                End If

            End If

        Next

        Return New EwBand_old(0, 0, 0, String.Empty, -1, String.Empty, String.Empty)

    End Function

    ''' <summary>
    ''' Returns the manufacturer name for the upper-cased code, or an empty string when the code is
    ''' not found. A bfabr_VasteCategorie of 0 or more overwrites the caller's category; negative
    ''' values leave it unchanged.
    ''' </summary>
    Private Function GetFabrikant(ByVal fabrikantCode As String, ByRef categorie As Integer) As String

        Using view As DataView = New DataView(m_dtBandenFabrikanten)

            ' DataView.Find searches the sort column, so Sort must be set before Find.
            view.Sort = "bfabr_FabrikantCode"
            Dim iFabrikantIdx As Integer
            iFabrikantIdx = view.Find(fabrikantCode.ToUpper)

            If iFabrikantIdx >= 0 Then
                If CInt(view(iFabrikantIdx)("bfabr_VasteCategorie")) >= 0 Then
                    categorie = CInt(view(iFabrikantIdx)("bfabr_VasteCategorie"))
                End If
                Return CStr(view(iFabrikantIdx)("bfabr_Fabrikant"))
            End If

            Return String.Empty

        End Using

    End Function

    ''' <summary>
    ''' Chooses a category in three stages. For each category row in table order it tests an
    ''' article-number prefix from bcat_ArtikelnrStartsWith, then the aanduiding in
    ''' bcat_Aanduidingen. After all rows, the first keyword found in the description wins, and
    ''' otherwise defCategorie. Each decision is appended to log.
    ''' </summary>
    Private Function GetCategorie(ByVal artikelnr As String, ByVal aanduiding As String, ByVal omschrijving As String, ByRef log As StringBuilder, ByVal defCategorie As Integer) As Integer

        Dim testArtikelNr As String = artikelnr.ToUpper()
        Dim testOmschrijving As String = omschrijving.ToUpper

        For Each row As DataRow In m_dtBandenCategorie.Rows

            ' Test op StartWithArtikelnr
            Dim strStartWith As String() = row("bcat_ArtikelnrStartsWith").ToString().ToUpper().Split(","c)
            For Each st As String In strStartWith
                If Not String.IsNullOrEmpty(st) Then
                    ' Padding with spaces keeps Substring in range when the article number is
                    ' shorter than the prefix: "AB" against prefix "ABC" compares "AB " with "ABC"
                    ' and fails instead of throwing.
                    If String.Format("{0}{1}", testArtikelNr, Space(st.Length)).Substring(0, st.Length) = st Then
                        log.AppendLine(String.Format("Categorie      : artikelnr start met {0}, categorie wordt -> {1}", st, row("bcat_ID")))
                        Return CInt(row("bcat_ID"))
                    End If
                End If
            Next

            ' Test op aanduiding
            If Not String.IsNullOrEmpty(aanduiding.Trim) Then
                ' Wrapping both list and value in commas makes only whole entries match: list
                ' "C,LT" becomes ",C,LT,", so "LT" matches but "L" does not.
                Dim strSearch As String = String.Format(",{0},", row("bcat_Aanduidingen"))
                If strSearch.IndexOf(String.Format(",{0},", aanduiding)) >= 0 Then
                    log.AppendLine(String.Format("Categorie      : komt voor in ""{0}"", categorie wordt -> {1}", strSearch, row("bcat_ID")))
                    Return CInt(row("bcat_ID"))
                End If
            End If

        Next

        For Each row As DataRow In m_dtBandenCategorieKeywords.Rows
            Dim testKeyWord As String = row("bckw_Keyword").ToString.ToUpper
            ' Substring test on the upper-cased description; keyword rows are tried in table
            ' order, and an empty keyword matches every description.
            If testOmschrijving.IndexOf(testKeyWord) >= 0 Then
                log.AppendLine(String.Format("Categorie      : keyword ""{0}"" komt voor in de omschrijving, categorie wordt -> {1}", testKeyWord, row("bckw_Categorie")))
                Return CInt(row("bckw_Categorie"))
            End If
        Next

        Return defCategorie

    End Function

    ''' <summary>
    ''' Searches the upper-cased description with the masks in order: a space or dot, three or two
    ''' digits, one letter from the accepted list, then a space. The first hit returns the digits
    ''' and letter without the surrounding characters; no hit returns an empty string.
    ''' </summary>
    Private Function GetSpeed(ByVal omschrijving As String) As String

        Dim sOmschrijving As String = omschrijving.ToUpper
        Dim aSpeedMasks() As String = New String() {" 000S ", " 00S ", ".000S ", ".00S "}

        Dim sStr As String = String.Empty
        Dim aStr As String = String.Empty
        Dim aChar As String = String.Empty
        Dim bCharOk As Boolean = False

        For Each speedMask As String In aSpeedMasks

            ' Trailing spaces let a code at the very end of the description still find its closing
            ' space, and keep Substring within the string for every idx up to the description
            ' length.
            sStr = sOmschrijving & (Space(speedMask.Length)).ToUpper

            For idx As Integer = 0 To sOmschrijving.Length

                aStr = sStr.Substring(idx, speedMask.Length)

                For ii As Integer = 0 To aStr.Length - 1

                    aChar = aStr.Substring(ii, 1)
                    bCharOk = True

                    ' A 0 in the mask demands a digit, an S a letter from the list, and any other
                    ' mask character must appear literally.
                    Select Case speedMask.Substring(ii, 1)
                        Case "0"
                            If aChar < "0" Or aChar > "9" Then
                                bCharOk = False
                            End If
                        Case "S"
                            If "EYGRHALUQWXFCMDOPVSTBNZ".IndexOf(aChar) < 0 Then
                                bCharOk = False
                            End If
                        Case Else
                            If Not aChar = speedMask.Substring(ii, 1) Then
                                bCharOk = False
                            End If
                    End Select

                    If Not bCharOk Then
                        Exit For
                    End If

                Next

                If bCharOk Then
                    ' Example: in "205/55R16 91V" the mask " 000S " finds nothing, then " 00S "
                    ' matches " 91V " and "91V" is returned.
                    Return aStr.Substring(1, aStr.Length - 2).Trim
                End If

            Next

        Next

        Return ""

    End Function

End Class
