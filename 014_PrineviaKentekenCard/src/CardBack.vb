''' <summary>
''' The back of the card as a control, the counterpart of CardFront: each field sits where CardImage.GetCardBack draws it.
''' </summary>
Public Class CardBack
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Twenty left labels (rows 0 to 19 at x 232) and four right labels (rows 11 to 14 at x 475);
    ''' SetData fills them by index, so its arrays must keep this order and length.
    ''' </summary>
    Private ReadOnly m_Left As New List(Of Label)
    Private ReadOnly m_Right As New List(Of Label)

    Public Sub New()
        BackColor = Color.Transparent
        BackgroundImage = My.Resources.kentekenbewijs_ak_new
        BackgroundImageLayout = ImageLayout.Center
        DoubleBuffered = True
        Margin = New Padding(0)
        MinimumSize = New Size(586, 369)
        MaximumSize = MinimumSize
        Size = MinimumSize
        ' Only row 0, which gets the vehicle identification number, is bold.
        For row = 0 To 19
            m_Left.Add(AddLabel(232, row, row = 0))
        Next
        For row = 11 To 14
            m_Right.Add(AddLabel(475, row, False))
        Next
    End Sub

    Private Function AddLabel(x As Integer, row As Integer, bold As Boolean) As Label
        ' The row pitch of 16.3 is rounded per row by CInt: row 19 gives 29 + CInt(309.7) = 339,
        ' and row 11 gives 29 + 179 = 208.
        Dim lbl As New Label With {.AutoSize = True, .BackColor = Color.Transparent, .UseCompatibleTextRendering = True,
            .Font = New Font("Microsoft Sans Serif", 8.25!, If(bold, FontStyle.Bold, FontStyle.Regular)), .Location = New Point(x, 29 + CInt(row * 16.3))}
        Controls.Add(lbl)
        Return lbl
    End Function

    ''' <summary>
    ''' Type_D2 takes up to three left rows and the split name up to two; any further pieces are
    ''' dropped, and missing ones become "-" through Piece.
    ''' </summary>
    Public Sub SetData(cardInfo As CardInfo)
        Dim types = Helper.StringSplitSpace(cardInfo.Type_D2)
        Dim naam = Helper.StringSplitWrap(cardInfo.Handelsbenaming_D3, 40)
        Dim left = {cardInfo.Voertuigidentificatienr_E, cardInfo.Merk_D1, cardInfo.VoertuigCategorie_J,
            Piece(types, 0), Piece(types, 1), Piece(types, 2), Piece(naam, 0), Piece(naam, 1),
            cardInfo.Kleur_R, cardInfo.Typegoedkeuringsnr_K, cardInfo.MilKlasse_V9,
            cardInfo.TechMaxMassa_F1, cardInfo.ToegMaxMassa_F2, cardInfo.ToegMaxMassaComb_F3,
            cardInfo.Cilinderinhoud_P1, cardInfo.Vermogen_p2, cardInfo.BrandstofEU_P3, cardInfo.VermogenGedeeldRijklaar_Q,
            cardInfo.AanhangwagenGeremd_O1, cardInfo.AanhangwagenOngeremd_O2}
        Dim right = {cardInfo.MassaRijklaar_G, cardInfo.MaxSnelheid_T, cardInfo.Zitplaatsen_S1, cardInfo.Staanplaatsen_S2}
        For i = 0 To left.Length - 1
            m_Left(i).Text = left(i)
        Next
        For i = 0 To right.Length - 1
            m_Right(i).Text = right(i)
        Next
    End Sub

    ''' <summary>As on the drawn back, a missing piece shows "-".</summary>
    Private Shared Function Piece(pieces As List(Of String), index As Integer) As String
        ' For example, with a single piece, index 1 returns "-".
        Return If(pieces.Count > index, pieces(index), "-")
    End Function
End Class
