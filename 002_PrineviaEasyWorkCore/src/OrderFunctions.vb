' Compares the correspondence e-mail and phone stored on an order with the contact details of the
' relation linked to the order's customer, and can copy the relation's details onto the order.
' Both methods find the relation through the same join: OrderHeader, then RelKlanten, then
' Relaties. Each takes the branch and order number as positional parameters @p0 and @p1. A caller
' can run the check first and overwrite only when it reports a difference.
Imports Prinevia.EasyCore
Imports Prinevia.QuickORM
Imports System.Xml.Linq

Public Class OrderFunctions
    ''' <summary>
    ''' Afwijkend is True when the e-mail or phone differs. KlantgegevensVerouderd is set only in
    ''' that case, and is True when the relation was updated before the order.
    ''' </summary>
    Public Class ControleerContactgegevensResult
        Public Property Afwijkend As Boolean
        Public Property KlantgegevensVerouderd As Boolean
    End Class

    Public Shared Function ControleerContactgegevens(connectionString As String, filiaalnr As Integer, ordernr As Integer) As ControleerContactgegevensResult
        Dim result As New ControleerContactgegevensResult
        Dim xq As New XElement(XName.Get("xml"))
        ' The multi-line literal becomes the element's text, and Value returns it as the SQL
        ' string.
        xq.Add("
      SELECT O.oh_CorrEMail OrderEmail, O.oh_CorrTelefoonnr OrderTelnr, O.TmsUpdate OrderBijgewerkt, R.rel_EmailAdres KlantEmail, R.rel_Telefoonnr KlantTelnr, R.rel_Mobielnr KlantMobielnr, R.TmsUpdate KlantBijgewerkt
      FROM OrderHeader O
      JOIN RelKlanten K ON K.kla_Klantnr = O.oh_CorrKlantnr
      JOIN Relaties R ON R.rel_InternRelatienr = K.kla_Relatienr
      WHERE oh_Filiaalnr = @p0
      AND oh_Ordernr = @p1
    ")
        Dim q As String = xq.Value

        Using db As New ExtDbContext(connectionString)
            Dim r = db.GetFirstDataRow(q, filiaalnr, ordernr)
            ' If the order is not found, both flags stay False.
            If r IsNot Nothing Then
                Dim er As New ExtDataRowObject(r)
                result.Afwijkend = False
                Dim orderemail As String = er.GetString("OrderEmail")
                Dim relemail As String = er.GetString("KlantEmail")
                Dim ordertelnr As String = er.GetString("OrderTelnr")
                Dim reltelnr As String = er.GetString("KlantTelnr")
                Dim relmobnr As String = er.GetString("KlantMobielnr")
                ' Null and empty are made equal, so a missing value on one side and "" on the
                ' other do not count as a difference. The comparison below is case-sensitive.
                If String.IsNullOrEmpty(orderemail) Then orderemail = ""
                If String.IsNullOrEmpty(relemail) Then relemail = ""
                If String.IsNullOrEmpty(ordertelnr) Then ordertelnr = ""
                If String.IsNullOrEmpty(reltelnr) Then reltelnr = ""
                If String.IsNullOrEmpty(relmobnr) Then relmobnr = ""
                If Not String.Equals(orderemail, relemail) Then result.Afwijkend = True
                ' The phone matches if it equals either the landline or the mobile number. For
                ' example, order "0612" with relation landline "" and mobile "0612" is not a
                ' difference.
                If Not (String.Equals(ordertelnr, reltelnr) Or String.Equals(ordertelnr, relmobnr)) Then result.Afwijkend = True
                If result.Afwijkend Then
                    ' Timestamps are needed only when the details differ. A missing timestamp then
                    ' throws instead of returning a result.
                    If Not er.GetNullableDateTime("OrderBijgewerkt").HasValue Then
                        Throw New ArgumentNullException("OrderBijgewerkt", "Kan contactgegevens niet vergelijken omdat datum bijgewerkt van order onbekend is.")
                    End If
                    If Not er.GetNullableDateTime("KlantBijgewerkt").HasValue Then
                        Throw New ArgumentNullException("KlantBijgewerkt", "Kan contactgegevens niet vergelijken omdat datum bijgewerkt van relatie onbekend is.")
                    End If
                    result.KlantgegevensVerouderd = (er.GetDateTime("KlantBijgewerkt") < er.GetDateTime("OrderBijgewerkt"))
                End If
            End If
        End Using
        Return result
    End Function

    Public Shared Sub OverschrijfContactgegevens(connectionString As String, filiaalnr As Integer, ordernr As Integer)
        Dim xq As New XElement(XName.Get("xml"))
        ' Copies only the relation's e-mail and landline. The mobile number is never written to
        ' the order.
        xq.Add("
      UPDATE O
      SET 
	      O.oh_CorrEMail = R.rel_EmailAdres,
	      O.oh_CorrTelefoonnr = R.rel_Telefoonnr
      FROM OrderHeader O
      JOIN RelKlanten K ON K.kla_Klantnr = O.oh_CorrKlantnr
      JOIN Relaties R ON R.rel_InternRelatienr = K.kla_Relatienr
      WHERE oh_Filiaalnr = @p0
      AND oh_Ordernr = @p1
    ")
        Dim q As String = xq.Value

        Using db As New ExtDbContext(connectionString)
            db.ExecuteNonQuery(q, filiaalnr, ordernr)
        End Using
    End Sub

End Class
