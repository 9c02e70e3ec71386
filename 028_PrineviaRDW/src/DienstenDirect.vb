' Runs vehicle-registry service calls and holds the request and answer objects they use.
' DienstenDirect loads its settings from a cRDWVast built on the connection string and picks a
' provider. Setting ActiveProvider copies that provider's username, password and user number into
' fields, and GetBPM and OKR send those with each Diensten call. A successful call raises
' _RDWTransactie with the answer data. The data classes pair a request (Aanvraag) with an answer
' (Antwoord); their setters normalise input such as plates, dates and four-character meldcodes.
Imports System.Web.Services.Protocols
Imports Prinevia
Imports Prinevia.RDW.A2SP

Public Class DienstenDirect

    ''' <summary>
    ''' Does the actual service calls; created in the constructors, and TestMode reads and writes it
    ''' directly.
    ''' </summary>
    Private m_RDWDiensten As Diensten
    ''' <summary>
    ''' Settings source for credentials, the certificate name and RDW_BedrijfsnrOrb; read again on
    ''' every ActiveProvider assignment.
    ''' </summary>
    Private m_RDW_Vast As cRDWVast
    ''' <summary>
    ''' Credentials for the current provider, filled only by the ActiveProvider setter; GetBPM and
    ''' OKR read them on every call.
    ''' </summary>
    Private m_ActiveProvider As RDW_Provider = Nothing
    Private m_ActiveUsername As String = ""
    Private m_ActivePassword As String = ""
    Private m_ActiveUsernumber As String = ""
    ''' <summary>
    ''' When not empty, replaces the RDC participant number in the RDC branch of ActiveProvider; it
    ''' has no effect on VWE or A2SP.
    ''' </summary>
    Private m_ActiveUsernumberRDCOverride As String = ""
    ''' <summary>
    ''' Kept so checkOKRIsUpdated can open its own query.
    ''' </summary>
    Private m_Connectionstring As String = ""

    ''' <summary>
    ''' Raised by GetBPM and OKR, and only when the service result is OK.
    ''' </summary>
    Public Event _RDWTransactie(ByVal rdwTransactie As EventData.ED_RDWTransactie)
    Public Event _RDWTransactieAPK(ByVal rdwTransactie As EventData.ED_RDWTransactieAPK)

    ''' <summary>
    ''' m_RDW_Vast must exist before ActiveProvider is set, because the setter reads the credentials
    ''' from it; the provider comes from the stored ProviderPreference.
    ''' </summary>
    Public Sub New(ByVal connectionString As String, ByVal pathLogFiles As String)
        m_Connectionstring = connectionString

        m_RDW_Vast = New cRDWVast(connectionString)
        If Not m_RDW_Vast Is Nothing Then
            ActiveProvider = m_RDW_Vast.ProviderPreference

            ' The certificate name is copied from the settings once, at construction.
            m_RDWDiensten = New Diensten(False, pathLogFiles)
            m_RDWDiensten.CertificateName = m_RDW_Vast.RDW_CertificateName
        End If

    End Sub

    ''' <summary>
    ''' Same as the other constructor, but the caller picks the provider; Me.ActiveProvider is
    ''' needed because the parameter has the same name as the property.
    ''' </summary>
    Public Sub New(ByVal connectionString As String, ByVal pathLogFiles As String, ByVal activeProvider As RDW_Provider)
        m_Connectionstring = connectionString

        m_RDW_Vast = New cRDWVast(connectionString)
        If Not m_RDW_Vast Is Nothing Then
            Me.ActiveProvider = activeProvider

            m_RDWDiensten = New Diensten(False, pathLogFiles)
            m_RDWDiensten.CertificateName = m_RDW_Vast.RDW_CertificateName
        End If
    End Sub

    ''' <summary>
    ''' Pass-through to Diensten.TestModus.
    ''' </summary>
    Public Property TestMode() As Boolean
        Get
            Return m_RDWDiensten.TestModus
        End Get
        Set(ByVal value As Boolean)
            m_RDWDiensten.TestModus = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a provider is what loads its credentials, so assigning the same value again also
    ''' reloads them.
    ''' </summary>
    Public Property ActiveProvider() As RDW_Provider
        Get
            Return m_ActiveProvider
        End Get
        Set(ByVal value As RDW_Provider)
            m_ActiveProvider = value

            ' A value outside these three cases changes m_ActiveProvider but leaves the earlier
            ' username, password and number in place.
            Select Case m_ActiveProvider
                Case RDW_Provider.RDC
                    m_ActivePassword = m_RDW_Vast.RDC_Gateway_Password
                    m_ActiveUsername = m_RDW_Vast.RDC_Gateway_Username

                    ' Bij EKI kun je het deelnemersnummer overriden. 
                    ' RDC gaat hier gewoon mee om
                    If m_ActiveUsernumberRDCOverride <> "" Then
                        m_ActiveUsernumber = m_ActiveUsernumberRDCOverride
                    Else
                        m_ActiveUsernumber = m_RDW_Vast.RDC_Deelnemersnr
                    End If

                Case RDW_Provider.VWE
                    m_ActivePassword = m_RDW_Vast.VWE_UserPassword
                    m_ActiveUsername = m_RDW_Vast.VWE_UserName
                    m_ActiveUsernumber = m_RDW_Vast.VWE_UserNumber

                Case RDW_Provider.A2SP
                    m_ActivePassword = m_RDW_Vast.A2SP_UserPassword
                    m_ActiveUsername = m_RDW_Vast.A2SP_UserName
                    m_ActiveUsernumber = m_RDW_Vast.A2SP_UserNumber
            End Select
        End Set
    End Property

    Public ReadOnly Property ActiveUsername() As String
        Get
            Return m_ActiveUsername
        End Get
    End Property

    Public ReadOnly Property ActivePassword() As String
        Get
            Return m_ActivePassword
        End Get
    End Property

    Public ReadOnly Property ActiveUsernumber() As String
        Get
            Return m_ActiveUsernumber
        End Get
    End Property

    Public ReadOnly Property ActiveUsernumberRDCOverride() As String
        Get
            Return m_ActiveUsernumberRDCOverride
        End Get
    End Property

    ''' <summary>
    ''' Returns the service Result, and on success writes the open amount into bpmBedrag; on any
    ''' failure bpmBedrag keeps the caller's value.
    ''' </summary>
    Public Function GetBPM(ByVal inruildatum As Date, ByVal kenteken As String, ByVal meldcode As String, ByRef bpmBedrag As Decimal) As Diensten.Result

        ' These checks run before any service call. A meldcode such as "12345" is rejected here
        ' rather than being replaced by "0000" in the Aanvraag.Meldcode setter.
        If String.IsNullOrEmpty(kenteken) Then
            Return New Diensten.Result With {.OK = False, .Message = "Onjuist kenteken opgegeven."}
        ElseIf String.IsNullOrEmpty(meldcode) OrElse meldcode.Length <> 4 Then
            Return New Diensten.Result With {.OK = False, .Message = "Onjuiste meldcode opgegeven."}
        End If

        Dim l_BPMData As New dataBPM()

        With l_BPMData.Aanvraag
            .Inruildatum = inruildatum
            .Kenteken = kenteken
            .Meldcode = meldcode
            ' Sends the active user number, which the RDCNummer setter upper-cases.
            .RDCNummer = ActiveUsernumber
        End With

        ' Het BPM Aanvraag / Antwoord Object vullen
        Dim l_rdwResult = m_RDWDiensten.dienstBPM(l_BPMData, Me.ActiveProvider, Me.ActiveUsername, Me.ActivePassword)

        If l_rdwResult.OK Then

            RaiseEvent _RDWTransactie(New EventData.ED_RDWTransactie With
                                      {
                                          .Dienst = EventData.ED_RDWTransactie.RDW_Diensten.BPM_Opvragen,
                                          .Kenteken = l_BPMData.Antwoord.Kenteken,
                                          .AntwoordVelden = l_BPMData.Antwoord.AlleVelden,
                                          .Value = l_BPMData.Antwoord.OpenstaandBPMBedrag
                                      })

            ' OpenstaandBPMBedrag is a Double and is widened to Decimal here.
            bpmBedrag = l_BPMData.Antwoord.OpenstaandBPMBedrag

        End If

        Return l_rdwResult
    End Function

    ''' <summary>
    ''' Returns True when NAPXML already has a row with this plate and mileage. A tellerstand of 0
    ''' or less returns False without running a query.
    ''' </summary>
    Public Function checkOKRIsUpdated(ByVal kentekenVerkort As String, ByVal tellerstand As Integer) As Boolean

        ' de OKR (opvoeren kilometerstand animo) hoeft alleen uitgevoerd te worden
        ' als wij deze nog niet eerder hebben verstuurd.
        Dim gevonden As Boolean = False
        If tellerstand > 0 Then
            Dim sql As String
            sql = "SELECT nap_Kentekenverkort, nap_Datum, nap_Kilometerstand, nap_TellerVervangen, nap_EigenStand"
            sql += " FROM NAPXML"
            sql += " WHERE (nap_Kentekenverkort = @kenteken) AND (nap_Kilometerstand = @kmstand)"

            Dim sqlCmd As New QuickORM.ExtSqlCommand(sql, False, m_Connectionstring)
            ' The plate is trimmed and its dashes removed before matching, so " 12-AB-34" is
            ' looked up as "12AB34"; kentekenVerkort must not be Nothing when tellerstand is above
            ' zero.
            sqlCmd.AddSqlParameter("kenteken", kentekenVerkort.Trim.Replace("-", ""))
            sqlCmd.AddSqlParameter("kmstand", tellerstand)
            ' Any matching row is enough; the selected columns are not read.
            If Not sqlCmd.GetFirstDataRow Is Nothing Then
                gevonden = True
            End If

        End If

        Return gevonden

    End Function

    ''' <summary>
    ''' Always returns a transaction object. It starts as a failure with a generic message, and on
    ''' success is filled from the answer and then raised as the event.
    ''' </summary>
    Public Function OKR(ByVal kenteken As String, ByVal tellerstand As Integer, ByVal tellereenheid As RDW_TellerstandEenheid, ByVal isSchade As Boolean, ByVal registratiedatum As DateTime) As EventData.ED_RDWTransactie

        Dim returnedTransaction As New EventData.ED_RDWTransactie With {
            .Dienst = EventData.ED_RDWTransactie.RDW_Diensten.OKR_TellerstandOnderhoud,
            .Result = New Diensten.Result With {.OK = False, .Message = "Onbekende fout opgetreden."}
        }

        ' Dashes are removed before sending, so "12-AB-34" becomes "12AB34"; a Nothing plate fails
        ' here.
        kenteken = kenteken.Replace("-", "")
        '     Aanvraginformatie verzamelen / opstellen
        Dim dataOKR_opvoerenTellerstandOnderhoudObject = New dataOKR_opvoerenTellerstandOnderhoud

        With dataOKR_opvoerenTellerstandOnderhoudObject.Aanvraag
            .Kenteken = kenteken
            .TellerEenheid = tellereenheid
            .Tellerstand = tellerstand
            .RDCNummer = m_ActiveUsernumber
            .RDWBedrijfsnummer = m_RDW_Vast.RDW_BedrijfsnrOrb
            .DatumTijdRegistratie = registratiedatum
        End With

        ' The source code is SCH for damage and ROB otherwise.
        If isSchade Then
            dataOKR_opvoerenTellerstandOnderhoudObject.Aanvraag.Broncode = RDW_OKRBroncode.SCH
        Else
            dataOKR_opvoerenTellerstandOnderhoudObject.Aanvraag.Broncode = RDW_OKRBroncode.ROB
        End If


        ' Replaces the default failure result with the service's own result, which holds its OK
        ' flag and message.
        returnedTransaction.Result = m_RDWDiensten.dienstOKR_opvoerenTellerstandOnderhoud(dataOKR_opvoerenTellerstandOnderhoudObject, Me.m_ActiveProvider, Me.m_ActiveUsername, Me.m_ActivePassword)

        If returnedTransaction.Result.OK Then


            returnedTransaction.Kenteken = dataOKR_opvoerenTellerstandOnderhoudObject.Antwoord.Kenteken
            returnedTransaction.AntwoordVelden = dataOKR_opvoerenTellerstandOnderhoudObject.Antwoord.AlleVelden
            returnedTransaction.Document = Nothing
            returnedTransaction.OpmerkingRDW = dataOKR_opvoerenTellerstandOnderhoudObject.Antwoord.RDWMelding
            ' The transaction date is the registration date from the request, not a value from the
            ' answer; Document and Transactienummer are left empty.
            returnedTransaction.Transactiedatum = dataOKR_opvoerenTellerstandOnderhoudObject.Aanvraag.DatumTijdRegistratie
            returnedTransaction.Transactienummer = ""
            ' The unit enum is stored as text via Diensten.TellerstandEenheidToString.
            returnedTransaction.Tellersoort = Diensten.TellerstandEenheidToString(dataOKR_opvoerenTellerstandOnderhoudObject.Aanvraag.TellerEenheid)
            returnedTransaction.Tellerstand = dataOKR_opvoerenTellerstandOnderhoudObject.Aanvraag.Tellerstand

            RaiseEvent _RDWTransactie(returnedTransaction)

        End If

        Return returnedTransaction

    End Function

End Class

''' <summary>
''' Request and answer pair for the BPM call; both start as new objects, so Aanvraag and Antwoord
''' are not Nothing unless a caller replaces them.
''' </summary>
Public Class dataBPM

    Private m_aanvraag As New aanvraagClass
    Private m_antwoord As New antwoordClass

    Public Property Aanvraag() As aanvraagClass
        Get
            Return m_aanvraag
        End Get
        Set(ByVal value As aanvraagClass)
            m_aanvraag = value
        End Set
    End Property
    Public Property Antwoord() As antwoordClass
        Get
            Return m_antwoord
        End Get
        Set(ByVal value As antwoordClass)
            m_antwoord = value
        End Set
    End Property

    Public Class aanvraagClass
        Private m_RDCNummer As String
        Private m_kenteken As String
        Private m_meldcode As String
        Private m_inruildatum As Date

        Public Property RDCNummer() As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                ' Passed through FixNothing and then upper-cased.
                m_RDCNummer = GenericFunctions.FixNothing(value).ToUpper
            End Set
        End Property

        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                m_kenteken = GenericFunctions.FixNothing(value).ToUpper
            End Set
        End Property

        Public Property Meldcode() As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                ' Any value that is not exactly four characters is stored as "0000"; for example,
                ' "123" and Nothing both become "0000".
                If Not value Is Nothing AndAlso value.Length = 4 Then
                    m_meldcode = value
                Else
                    m_meldcode = "0000"
                End If
            End Set
        End Property

        Public Property Inruildatum() As Date
            Get
                Return m_inruildatum
            End Get
            Set(ByVal value As Date)
                ' Only the date part is kept, so 14:30 on a given day is stored as midnight on
                ' that day.
                m_inruildatum = value.Date
            End Set
        End Property
    End Class
    Public Class antwoordClass
        Private m_kenteken As String
        Private m_meldcode As String
        ''' <summary>
        ''' A Double, while GetBPM returns the amount as Decimal.
        ''' </summary>
        Private m_openstaandBPMBedrag As Double
        Private m_alleVelden As New List(Of Generic.PropertyList)

        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                ' In VB, comparing a string with Nothing treats Nothing as empty, so both Nothing
                ' and "" store "". Otherwise "12-ab 34" becomes "12AB34", unlike the request's
                ' Kenteken, which keeps dashes and spaces.
                If value <> Nothing Then
                    m_kenteken = value.ToUpper.Replace(" ", "").Replace("-", "")
                Else
                    m_kenteken = ""
                End If
            End Set
        End Property

        Public Property Meldcode() As String
            Get
                Return m_meldcode
            End Get
            Set(ByVal value As String)
                m_meldcode = value
            End Set
        End Property

        Public Property OpenstaandBPMBedrag() As Double
            Get
                Return m_openstaandBPMBedrag
            End Get
            Set(ByVal value As Double)
                m_openstaandBPMBedrag = value

            End Set
        End Property
        Public Property AlleVelden() As List(Of Prinevia.Generic.PropertyList)
            Get
                Return m_alleVelden
            End Get
            Set(ByVal value As List(Of Prinevia.Generic.PropertyList))
                m_alleVelden = value
            End Set
        End Property

    End Class
End Class

''' <summary>
''' Request and answer pair for a driving licence check: licence number and birth date in, a
''' validity flag and raw fields out.
''' </summary>
Public Class dataDVS

    Private m_aanvraag As New aanvraagClass
    Private m_antwoord As New antwoordClass

    Public Property Aanvraag() As aanvraagClass
        Get
            Return m_aanvraag
        End Get
        Set(ByVal value As aanvraagClass)
            m_aanvraag = value
        End Set
    End Property
    Public Property Antwoord() As antwoordClass
        Get
            Return m_antwoord
        End Get
        Set(ByVal value As antwoordClass)
            m_antwoord = value
        End Set
    End Property

    Public Class aanvraagClass
        Private m_RDCNummer As String
        Private m_rijbewijsnummer As String
        Private m_geboortedatum As Date

        Public Property RDCNummer() As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                m_RDCNummer = GenericFunctions.FixNothing(value).ToUpper
            End Set
        End Property

        Public Property Rijbewijsnummer() As String
            Get
                Return m_rijbewijsnummer
            End Get
            Set(ByVal value As String)
                m_rijbewijsnummer = value
            End Set
        End Property

        Public Property Geboortedatum() As Date
            Get
                Return m_geboortedatum
            End Get
            Set(ByVal value As Date)
                ' Only the date part is kept.
                m_geboortedatum = value.Date
            End Set
        End Property
    End Class

    Public Class antwoordClass

        Private m_rijbewijsGeldig As Boolean = False
        Private m_alleVelden As New List(Of Generic.PropertyList)

        Public Property RijbewijsGeldig() As Boolean
            Get
                Return m_rijbewijsGeldig
            End Get
            Set(ByVal value As Boolean)
                m_rijbewijsGeldig = value
            End Set
        End Property

        Public Property AlleVelden() As List(Of Prinevia.Generic.PropertyList)
            Get
                Return m_alleVelden
            End Get
            Set(ByVal value As List(Of Prinevia.Generic.PropertyList))
                m_alleVelden = value

            End Set
        End Property

        Public Sub SetRijbewijsGeldigFromString(ByVal resultaat As String)
            ' "J" or "j" gives True and any other text gives False; a Nothing argument fails on
            ' ToUpper.
            RijbewijsGeldig = IIf(resultaat.ToUpper = "J", True, False)
        End Sub

    End Class

End Class

''' <summary>
''' Request and answer pair for confirming a sample check, with a confirmation flag and raw fields
''' in the answer.
''' </summary>
Public Class dataEKIAPK_BevestigenSteekproef

    Private m_aanvraag As New aanvraagClass
    Private m_antwoord As New antwoordClass

    Public Property Aanvraag() As aanvraagClass
        Get
            Return m_aanvraag
        End Get
        Set(ByVal value As aanvraagClass)
            m_aanvraag = value
        End Set
    End Property
    Public Property Antwoord() As antwoordClass
        Get
            Return m_antwoord
        End Get
        Set(ByVal value As antwoordClass)
            m_antwoord = value
        End Set
    End Property

    Public Class aanvraagClass
        Private m_RDCNummer As String
        Private m_kINummerMelding As String
        Private m_kenteken As String
        Private m_transactieCodeErkenning As String
        Private m_transactieID As String = Nothing
        Private m_bevestigingsDatum As Date
        Private m_bevestigingsTijd As Date

        Public Property RDCNummer() As String
            Get
                Return m_RDCNummer
            End Get
            Set(ByVal value As String)
                m_RDCNummer = GenericFunctions.FixNothing(value).ToUpper
            End Set
        End Property

        Public Property KINummerMelding() As String
            Get
                Return m_kINummerMelding
            End Get
            Set(ByVal value As String)
                m_kINummerMelding = value
            End Set
        End Property

        Public Property Kenteken() As String
            Get
                Return m_kenteken
            End Get
            Set(ByVal value As String)
                m_kenteken = GenericFunctions.FixNothing(value).ToUpper
            End Set
        End Property

        Public Property TransactieCodeErkenning() As String
            Get
                Return m_transactieCodeErkenning
            End Get
            Set(ByVal value As String)
                m_transactieCodeErkenning = value
            End Set
        End Property

        ''' <summary>
        ''' Falls back to TransactieCodeErkenning while no ID is set or the ID is empty. For
        ''' example, with no ID and code "X1" it returns "X1", and setting "" brings the fallback
        ''' back.
        ''' </summary>
        Public Property TransactieID() As String
            Get
                If String.IsNullOrEmpty(m_transactieID) Then
                    Return m_transactieCodeErkenning
                Else
                    Return m_transactieID
                End If
            End Get
            Set(ByVal value As String)
                m_transactieID = value
            End Set
        End Property

        Public Property BevestigingsDatum() As Date
            Get
                Return m_bevestigingsDatum
            End Get
            Set(ByVal value As Date)
                ' The date is cut to its date part, while BevestigingsTijd below keeps the full
                ' value.
                m_bevestigingsDatum = value.Date
            End Set
        End Property

        Public Property BevestigingsTijd() As Date
            Get
                Return m_bevestigingsTijd
            End Get
            Set(ByVal value As Date)
                m_bevestigingsTijd = value
            End Set
        End Property
    End Class

    Public Class antwoordClass

        Private m_steekproefBevestigd As Boolean
        Private m_alleVelden As New List(Of Generic.PropertyList)

        Public Property SteekproefBevestigd() As Boolean
            Get
                Return m_steekproefBevestigd
            End Get
            Set(ByVal value As Boolean)
                m_steekproefBevestigd = value
            End Set
        End Property

        Public Property AlleVelden() As List(Of Prinevia.Generic.PropertyList)
            Get
                Return m_alleVelden
            End Get
            Set(ByVal value As List(Of Prinevia.Generic.PropertyList))
                m_alleVelden = value

            End Set
        End Property

    End Class

End Class
