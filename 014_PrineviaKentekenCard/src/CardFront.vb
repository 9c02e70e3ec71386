' Fills the card-front labels from a CardInfo, formatting the three date fields through Helper and
' spreading the holder's name and address over two labels each.
Imports eVR.Reader

Public Class CardFront

    Public Sub SetData(cardInfo As CardInfo)
        lblDocumentnummer.Text = cardInfo.Documentnummer
        lblA.Text = cardInfo.Kenteken_A
        lblMeldcode.Text = cardInfo.Meldcode
        lblB1.Text = Helper.EEYYMMDDToNLDate(cardInfo.EersteToelating_B1)
        lblB2.Text = Helper.EEYYMMDDToNLDate(cardInfo.EersteToelatingNL_B2)
        lblI.Text = Helper.EEYYMMDDToNLDate(cardInfo.Tenaamstelling_I)

        ' Only the first two wrapped pieces are shown: further pieces are dropped, and a missing
        ' piece leaves its label empty.
        Dim naam = Helper.StringSplitWrap(cardInfo.NaamHouder_C11, 35)
        lblC11_1.Text = If(naam.Count > 0, naam(0), String.Empty)
        lblC11_2.Text = If(naam.Count > 1, naam(1), String.Empty)
        lblC12.Text = cardInfo.Voorletters_C12
        ' The address follows the same two-label rule, with 30 passed instead of 35.
        Dim adres = Helper.ToAdres(cardInfo.AdresHouder_C13, 30)
        lblC13_1.Text = If(adres.Count > 0, adres(0), String.Empty)
        lblC13_2.Text = If(adres.Count > 1, adres(1), String.Empty)
    End Sub

    ''' <summary>
    ''' Returns this same instance.
    ''' </summary>
    Public Function GetAsControl() As CardFront
        Return Me
    End Function
End Class
