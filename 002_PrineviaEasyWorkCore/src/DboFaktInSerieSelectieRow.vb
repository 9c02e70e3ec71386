' Holds one order row returned by GetSelectie, with its customer, vehicle and email columns, plus
' per-row processing state kept in private fields. GetSelectie runs one query that joins
' invoiceable orders to their customer and relation records, then wraps each DataRow. The DataRow
' constructor then runs SetAlert, which flags rows marked for email delivery that have no valid
' address and clears their Verwerken flag. Column-backed properties go through the inherited typed
' getters and setters. Every setter raises NotifyPropertyChanged only when the value actually
' differs.
Imports Prinevia.QuickORM

Public Class DboFaktInSerieSelectieRow
  Inherits ExtDataRowMapper(Of DboFaktInSerieSelectieRow)

  ''' <summary>
  ''' Outcome recorded per row in Actie; each new instance starts at Geen.
  ''' </summary>
  Enum FaktInSerieActie
    Geen
    Gemaild
    Geprint
    Fout
  End Enum

  ''' <summary>
  ''' Actie, ActieMessage, Selectie, Verwerken, Alert, AlertMessage and Factuurnr live only in
  ''' fields, not in the mapped columns, so GetSelectie never fills them.
  ''' </summary>
  Private m_Actie As FaktInSerieActie = FaktInSerieActie.Geen
  Public Property Actie As FaktInSerieActie
    Get
      Return m_Actie
    End Get
    Set(value As FaktInSerieActie)
      If m_Actie <> value Then
        m_Actie = value
        NotifyPropertyChanged("Actie")
      End If
    End Set
  End Property

  Private m_ActieMessage As String
  Public Property ActieMessage As String
    Get
      Return m_ActieMessage
    End Get
    Set(value As String)
      ' VB's <> on strings treats Nothing and "" as equal, so setting "" over Nothing is skipped
      ' and raises no notification; the same holds for every string property in this class.
      If m_ActieMessage <> value Then
        m_ActieMessage = value
        NotifyPropertyChanged("ActieMessage")
      End If
    End Set
  End Property

  Private m_Selectie As Boolean = False
  Public Property Selectie As Boolean
    Get
      Return m_Selectie
    End Get
    Set(value As Boolean)
      If m_Selectie <> value Then
        ' Set the value and tell the world about the change
        m_Selectie = value
        NotifyPropertyChanged("Selectie")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Nullable, so a row can be left undecided; it starts at False, and SetAlert sets it to Nothing
  ''' for rows that cannot be emailed.
  ''' </summary>
  Private m_Verwerken As Boolean? = False
  Public Property Verwerken As Boolean?
    Get
      Return m_Verwerken
    End Get
    Set(value As Boolean?)
      ' <> between two nullables yields Nothing when either side is Nothing, and If treats that as
      ' False. The HasValue test therefore catches changes to or from Nothing. For example, False
      ' to Nothing is caught by the first test, True to False by the second, and Nothing to
      ' Nothing raises nothing.
      If (m_Verwerken.HasValue <> value.HasValue) OrElse (m_Verwerken <> value) Then
        ' Set the value and tell the world about the change
        m_Verwerken = value
        NotifyPropertyChanged("Verwerken")
      End If
    End Set
  End Property

  Private m_Alert As Boolean = False
  Public Property Alert As Boolean
    Get
      Return m_Alert
    End Get
    Set(value As Boolean)
      If m_Alert <> value Then
        ' Set the value and tell the world about the change
        m_Alert = value
        NotifyPropertyChanged("Alert")
      End If
    End Set
  End Property

  Private m_AlertMessage As String
  Public Property AlertMessage As String
    Get
      Return m_AlertMessage
    End Get
    Set(value As String)
      If m_AlertMessage <> value Then
        ' Set the value and tell the world about the change
        m_AlertMessage = value
        NotifyPropertyChanged("AlertMessage")
      End If
    End Set
  End Property

  Private m_Factuurnr As Integer = 0
  Public Property Factuurnr As Integer
    Get
      Return m_Factuurnr
    End Get
    Set(value As Integer)
      If m_Factuurnr <> value Then
        m_Factuurnr = value
        NotifyPropertyChanged("Factuurnr")
      End If
    End Set
  End Property

  Public Property oh_Filiaalnr As Integer
    Get
      Return Me.GetIntegerValue("oh_Filiaalnr")
    End Get
    Set(value As Integer)
      ' Unlike the BoekBetaalDetail mapper, these column setters have no OverwriteMode path; an
      ' unchanged value is never rewritten.
      If Me.GetIntegerValue("oh_Filiaalnr") <> value Then
        Me.SetIntegerValue("oh_Filiaalnr", value)
        NotifyPropertyChanged("oh_Filiaalnr")
      End If
    End Set
  End Property
  Public Property oh_Ordernr As Integer
    Get
      Return Me.GetIntegerValue("oh_Ordernr")
    End Get
    Set(value As Integer)
      If Me.GetIntegerValue("oh_Ordernr") <> value Then
        Me.SetIntegerValue("oh_Ordernr", value)
        NotifyPropertyChanged("oh_Ordernr")
      End If
    End Set
  End Property
  Public Property oh_Markering As Integer
    Get
      Return Me.GetIntegerValue("oh_Markering")
    End Get
    Set(value As Integer)
      If Me.GetIntegerValue("oh_Markering") <> value Then
        Me.SetIntegerValue("oh_Markering", value)
        NotifyPropertyChanged("oh_Markering")
      End If
    End Set
  End Property
  Public Property oh_Klantnr As Integer
    Get
      Return Me.GetIntegerValue("oh_Klantnr")
    End Get
    Set(value As Integer)
      If Me.GetIntegerValue("oh_Klantnr") <> value Then
        Me.SetIntegerValue("oh_Klantnr", value)
        NotifyPropertyChanged("oh_Klantnr")
      End If
    End Set
  End Property
  Public Property oh_Naam As String
    Get
      Return Me.GetStringValue("oh_Naam")
    End Get
    Set(value As String)
      If Me.GetStringValue("oh_Naam") <> value Then
        Me.SetStringValue("oh_Naam", value)
        NotifyPropertyChanged("oh_Naam")
      End If
    End Set
  End Property
  Public Property oh_Kenteken As String
    Get
      Return Me.GetStringValue("oh_Kenteken")
    End Get
    Set(value As String)
      If Me.GetStringValue("oh_Kenteken") <> value Then
        Me.SetStringValue("oh_Kenteken", value)
        NotifyPropertyChanged("oh_Kenteken")
      End If
    End Set
  End Property
  Public Property oh_Adres As String
    Get
      Return Me.GetStringValue("oh_Adres")
    End Get
    Set(value As String)
      If Me.GetStringValue("oh_Adres") <> value Then
        Me.SetStringValue("oh_Adres", value)
        NotifyPropertyChanged("oh_Adres")
      End If
    End Set
  End Property
  Public Property oh_Nr As String
    Get
      Return Me.GetStringValue("oh_Nr")
    End Get
    Set(value As String)
      If Me.GetStringValue("oh_Nr") <> value Then
        Me.SetStringValue("oh_Nr", value)
        NotifyPropertyChanged("oh_Nr")
      End If
    End Set
  End Property
  Public Property oh_Postcode As String
    Get
      Return Me.GetStringValue("oh_Postcode")
    End Get
    Set(value As String)
      If Me.GetStringValue("oh_Postcode") <> value Then
        Me.SetStringValue("oh_Postcode", value)
        NotifyPropertyChanged("oh_Postcode")
      End If
    End Set
  End Property
  Public Property oh_Plaats As String
    Get
      Return Me.GetStringValue("oh_Plaats")
    End Get
    Set(value As String)
      If Me.GetStringValue("oh_Plaats") <> value Then
        Me.SetStringValue("oh_Plaats", value)
        NotifyPropertyChanged("oh_Plaats")
      End If
    End Set
  End Property
  Public Property oh_Telefoonnr As String
    Get
      Return Me.GetStringValue("oh_Telefoonnr")
    End Get
    Set(value As String)
      If Me.GetStringValue("oh_Telefoonnr") <> value Then
        Me.SetStringValue("oh_Telefoonnr", value)
        NotifyPropertyChanged("oh_Telefoonnr")
      End If
    End Set
  End Property
  Public Property oh_Automerk As String
    Get
      Return Me.GetStringValue("oh_Automerk")
    End Get
    Set(value As String)
      If Me.GetStringValue("oh_Automerk") <> value Then
        Me.SetStringValue("oh_Automerk", value)
        NotifyPropertyChanged("oh_Automerk")
      End If
    End Set
  End Property
  Public Property oh_Autotype As String
    Get
      Return Me.GetStringValue("oh_Autotype")
    End Get
    Set(value As String)
      If Me.GetStringValue("oh_Autotype") <> value Then
        Me.SetStringValue("oh_Autotype", value)
        NotifyPropertyChanged("oh_Autotype")
      End If
    End Set
  End Property
  ''' <summary>
  ''' Backed by the computed TotaalBedrag column from GetSelectie, the sum of od_regeltotaal over
  ''' the order's detail lines, rather than by an oh_ column; the notification uses the property
  ''' name.
  ''' </summary>
  Public Property oh_TotaalbedragExclBtw As Decimal
    Get
      Return Me.GetDecimalValue("TotaalBedrag")
    End Get
    Set(value As Decimal)
      If Me.GetDecimalValue("TotaalBedrag") <> value Then
        Me.SetDecimalValue("TotaalBedrag", value)
        NotifyPropertyChanged("oh_TotaalbedragExclBtw")
      End If
    End Set
  End Property
  Public Property kla_Incasso As Boolean
    Get
      Return Me.GetBooleanValue("kla_Incasso")
    End Get
    Set(value As Boolean)
      If Me.GetBooleanValue("kla_Incasso") <> value Then
        Me.SetBooleanValue("kla_Incasso", value)
        NotifyPropertyChanged("kla_Incasso")
      End If
    End Set
  End Property

  ''' <summary>
  ''' Reads the kla_EmailPDFFaktuur column; when True, SetAlert validates the email address.
  ''' </summary>
  Public Property FactuurViaEmail As Boolean
    Get
      Return Me.GetBooleanValue("kla_EmailPDFFaktuur")
    End Get
    Set(value As Boolean)
      If Me.GetBooleanValue("kla_EmailPDFFaktuur") <> value Then
        Me.SetBooleanValue("kla_EmailPDFFaktuur", value)
        NotifyPropertyChanged("FactuurViaEmail")
      End If
    End Set
  End Property

  Public Property EmailAlgemeen As String
    Get
      Return Me.GetStringValue("EmailAlgemeen")
    End Get
    Set(value As String)
      If Me.GetStringValue("EmailAlgemeen") <> value Then
        Me.SetStringValue("EmailAlgemeen", value)
        NotifyPropertyChanged("EmailAlgemeen")
      End If
    End Set
  End Property

  Public Property EmailAdministratie As String
    Get
      Return Me.GetStringValue("EmailAdministratie")
    End Get
    Set(value As String)
      If Me.GetStringValue("EmailAdministratie") <> value Then
        Me.SetStringValue("EmailAdministratie", value)
        NotifyPropertyChanged("EmailAdministratie")
      End If
    End Set
  End Property

  Public ReadOnly Property EmailGehanteerd As String
    Get
      ' Prefers the administration address and falls back to the general one when the former is
      ' Nothing or empty. For example, an empty administration address with a set general address
      ' yields the general address.
      If Not String.IsNullOrEmpty(EmailAdministratie) Then
        Return EmailAdministratie
      Else
        Return EmailAlgemeen
      End If
    End Get
  End Property

  Public Shared Function GetSelectie(ByVal db As Common.Data.IDbSession, ByVal datumVan As DateTime, ByVal datumTot As DateTime, Optional ByVal filiaalnr As Integer = -1, Optional ByVal klantnr As Integer = -1, Optional ByVal klantsoort As Integer = -1) As List(Of DboFaktInSerieSelectieRow)
    Dim sqlQuery As String

    sqlQuery = "
      SELECT 
        OH.*, 
        RK.kla_EmailPDFFaktuur,
        (SELECT sum(od_regeltotaal) FROM OrderDetail OD WHERE OD.od_ordernr  = OH.oh_ordernr) TotaalBedrag,
        REL.rel_EmailAdres EmailAlgemeen,
        RK.kla_EmailadresAdministratie EmailAdministratie,
        RK.kla_Incasso
      FROM OrderHeader OH
      JOIN RelKlanten RK ON RK.kla_Klantnr = OH.oh_Klantnr
      JOIN Relaties REL ON REL.rel_InternRelatienr = RK.kla_Relatienr
      WHERE
        oh_Factureerbaar = 1
      AND 
	      oh_Orderdatum >= @p0
      AND 
	      oh_Orderdatum <= @p1
      AND
	      (oh_Filiaalnr = @p2 OR @p2 = -1)
      AND
	      (oh_Klantnr = @p3 OR @p3 = -1)
      AND
	      (oh_Klantsoort = @p4 OR @p4 = -1)"


    Dim orderdetailList As List(Of DboFaktInSerieSelectieRow) = New List(Of DboFaktInSerieSelectieRow)()
    ' The five arguments are given in the same order as @p0 to @p4 in the query, so the two must
    ' be kept in step.
    Dim dt = db.GetDataTable(sqlQuery, datumVan, datumTot, filiaalnr, klantnr, klantsoort)
    For Each dr As DataRow In dt.Rows
      orderdetailList.Add(New DboFaktInSerieSelectieRow(dr))
    Next
    Return orderdetailList
  End Function

  ''' <summary>
  ''' The parameterless constructor skips SetAlert, so Alert stays False and Verwerken stays False.
  ''' </summary>
  Public Sub New()
  End Sub
  Public Sub New(ByVal dr As DataRow)
    MyBase.New(dr)
    ' Passes False so that Alert and AlertMessage raise no change events while the object is being
    ' built.
    SetAlert(False)
  End Sub

  ''' <summary>
  ''' Recomputes the alert from scratch. The fields are reset directly, so clearing an earlier alert
  ''' raises no event; only a newly triggered alert raises Alert and AlertMessage, and only when
  ''' triggerChangeEvent is True.
  ''' </summary>
  Private Sub SetAlert(triggerChangeEvent As Boolean)
    Dim triggeredAlert As Boolean = False
    Me.m_Alert = False
    Me.m_AlertMessage = Nothing

    If FactuurViaEmail Then
      ' Only rows set to receive the invoice by email are checked against EmailGehanteerd. An
      ' invalid address sets the alert and sets Verwerken to Nothing through its property, which
      ' raises that property's own notification.
      If Not Common.StringFunctions.IsValidEmailAddress(EmailGehanteerd) Then
        Me.m_Alert = True
        Me.m_AlertMessage = "Geen geldig e-mailadres bekend."
        triggeredAlert = True
        Verwerken = Nothing
      End If
    End If
    If triggeredAlert Then
      If triggerChangeEvent Then
        NotifyPropertyChanged("Alert")
        NotifyPropertyChanged("AlertMessage")
      End If
    End If
  End Sub

  Public Overrides Function ToString() As String
    ' Puts the customer, vehicle and order fields into one line. For example, customer 12 with
    ' order 345 gives "Klant: 12 …, voertuig: …, order: 345".
    Return String.Format("Klant: {0} {1}, voertuig: {2} {3} {4}, order: {5}", {oh_Klantnr, oh_Naam, oh_Kenteken, oh_Automerk, oh_Autotype, oh_Ordernr})
  End Function
End Class
