' Submits an invoice for a service request to a REST service. It first fetches the invoice
' template for the request to get the receiver identity, then builds the invoice from the supplied
' data and posts it as JSON with a bearer token. Both REST calls use BaseUrl, c_TimeOut and
' ROB_Bearer, and they sort each response into data, a transport error or a parsed error body in
' the same way. Helper functions build an authenticated VWE.TVI client and turn its login and
' transaction answers into exceptions. The nested Result class holds an OK flag, flag-valued error
' codes, a space-normalized message and an exception.
Option Explicit On
Option Strict On
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports Newtonsoft.Json
Imports RestSharp

Imports Prinevia.GenericFunctions

Partial Public Class Diensten

#Region "Factuur"
    ''' <summary>
    ''' The template call must succeed first because identityReceiver is copied from its data. If it
    ''' fails, its error message and error response are passed on and no invoice is posted.
    ''' </summary>
    Public Function dienstROB_EF_CreateInvoiceServiceRequest_V2(data As ROB_ServiceCreateInvoiceData) As ROB_Result(Of ROB_ServiceCreateInvoiceRequest_Result)
        Dim result As New ROB_Result(Of ROB_ServiceCreateInvoiceRequest_Result)
        'haal eerst de factuur template op
        Dim templateResult = dienstROB_EF_GetInvoiceTemplateServiceRequest_V2(data.RequestId)
        If Not templateResult.IsOK Then
            result.ErrorMessage = templateResult.ErrorMessage
            result.ROB_ErrorResponse = templateResult.ROB_ErrorResponse
            Return result
        End If

        'creer het request
        Dim invoiceRequest = New ROB_ServiceCreateInvoiceRequest With {
            .invoiceNumber = data.Factuurnummer,
            .invoiceDate = data.Factuurdatum.ToString("yyyy-MM-dd"),
            .currencyType = "EUR",
            .identitySender = New ROB_ServiceCreateInvoiceRequest.cIdentitysender With {
                .robNumber = CInt(data.LeveranciersROBNummer),
                .name = data.NAWGegevens.Bedrijfsnaam,
                .address = New ROB_Address With {
                    .city = data.NAWGegevens.Woonplaats,
                    .postalCode = data.NAWGegevens.Postcode,
                    .street = data.NAWGegevens.Straat,
                    .streetNumber = data.NAWGegevens.Huisnummer,
                    .streetNumberSuffix = data.NAWGegevens.HuisnummerApendix
                },
                .paymentIdentity = New ROB_ServiceCreateInvoiceRequest.cPaymentidentity With {
                    .iban = data.IBANLeverancier,
                    .bic = data.BICLeverancier,
                    .chamberOfCommerceNumber = data.KvkNummerLeverancier,
                    .vatNumber = data.BTWNummerLeverancier
                }
            },
            .identityReceiver = templateResult.Data.identityReceiver,
            .vatLines = New List(Of ROB_ServiceCreateInvoiceRequest.cVatline)
        }

        ' Each BTW line becomes one VAT line, with the percentage cast to Single and the amounts
        ' to Double. An empty BTWRegels still sends an empty list, not a missing one.
        For Each btwregel As ROB_ServiceCreateInvoiceData.cBTW In data.BTWRegels
            invoiceRequest.vatLines.Add(New ROB_ServiceCreateInvoiceRequest.cVatline With {
                    .vatPercentage = CType(btwregel.Percentage, Single),
                    .priceWithoutVat = CType(btwregel.Grondslag, Double),
                    .priceWithVat = CType(btwregel.TotaalBedrag, Double)
            })
        Next

        ' The totals are taken as supplied and are not recomputed from the VAT lines.
        invoiceRequest.total = New ROB_ServiceCreateInvoiceRequest.cTotal With {
                        .vat = CType(data.TotaalBedragBTW, Double),
                        .excludingVat = CType(data.TotaalBedragFactuurExBTW, Double),
                        .includingVat = CType(data.TotaalBedragFactuurInBTW, Double)
                    }

        ' Only the sign of the total including VAT picks the type. For example, -121.00 gives
        ' "Credit", while 0 or 121.00 gives "Debit".
        If data.TotaalBedragFactuurInBTW < 0 Then
            invoiceRequest.invoiceType = "Credit"
        Else
            invoiceRequest.invoiceType = "Debit"
        End If

        Dim client As New RestClient($"{BaseUrl}/v2/servicerequests/{data.RequestId}/invoices")
        client.Timeout = c_TimeOut
        Dim request As New RestRequest(Method.POST)
        request.AddHeader("Authorization", $"Bearer {ROB_Bearer}")
        request.AddHeader("Content-Type", "application/json")

        ' Null properties are left out of the JSON, so a Nothing bic or streetNumberSuffix is not
        ' sent at all. The invoice date is already a yyyy-MM-dd string, so the UTC setting does
        ' not change it.
        Dim body = JsonConvert.SerializeObject(invoiceRequest, New JsonSerializerSettings With {.DateTimeZoneHandling = DateTimeZoneHandling.Utc, .NullValueHandling = NullValueHandling.Ignore})
        request.AddParameter("application/json", body, ParameterType.RequestBody)

        Try
            Dim response = client.Execute(request)

            ' A transport error message takes priority. Otherwise any body whose raw text contains
            ' the substring "errors" is read as an error response, whatever the HTTP status. A
            ' Nothing body makes the ?. test false and falls through to the Else branch.
            If Not String.IsNullOrEmpty(response.ErrorMessage) Then
                result.ErrorMessage = response.ErrorMessage
            ElseIf response.Content?.Contains("errors") Then
                result.ROB_ErrorResponse = JsonConvert.DeserializeObject(Of ROB_ErrorResponse)(response.Content)
            Else
                result.Data = JsonConvert.DeserializeObject(Of ROB_ServiceCreateInvoiceRequest_Result)(response.Content)
            End If
        Catch ex As Exception
            result.ErrorMessage = ex.Message
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Uses the same call and classification pattern as the invoice post, but as a GET with no body
    ''' or Content-Type header.
    ''' </summary>
    Private Function dienstROB_EF_GetInvoiceTemplateServiceRequest_V2(requestId As String) As ROB_Result(Of ROB_ServiceInvoiceTemplate_Result)
        Dim result As New ROB_Result(Of ROB_ServiceInvoiceTemplate_Result)

        Dim client As New RestClient($"{BaseUrl}/v2/servicerequests/{requestId}/invoicetemplate")
        client.Timeout = c_TimeOut
        Dim request As New RestRequest(Method.GET)
        request.AddHeader("Authorization", $"Bearer {ROB_Bearer}")

        Try
            Dim response = client.Execute(request)

            If Not String.IsNullOrEmpty(response.ErrorMessage) Then
                result.ErrorMessage = response.ErrorMessage
            ElseIf response.Content?.Contains("errors") Then
                result.ROB_ErrorResponse = JsonConvert.DeserializeObject(Of ROB_ErrorResponse)(response.Content)
            Else
                result.Data = JsonConvert.DeserializeObject(Of ROB_ServiceInvoiceTemplate_Result)(response.Content)
            End If
        Catch ex As Exception
            result.ErrorMessage = ex.Message
        End Try

        Return result
    End Function

#End Region

#Region "CheckVWEAntwoorden"
    ''' <summary>
    ''' A non-zero login code throws with the code and melding, and a Nothing loginResult skips that
    ''' check. A Nothing transaction counts as success, and only statuscode "00" passes. The
    ''' function therefore returns True or throws, and never returns False.
    ''' </summary>
    Private Function CheckVWEAntwoordTVI(ByRef loginResult As VWE.TVI.cLoginResult, ByRef transactie As VWE.TVI.cTransactieOutput) As Boolean
        Dim result As Boolean = False
        If Not loginResult Is Nothing AndAlso loginResult.code <> 0 Then
            Throw New Exception($"{loginResult.code.ToString}: {loginResult.melding}")
        Else
            If transactie Is Nothing Then
                result = True
            ElseIf transactie.statuscode <> "00" Then
                Throw New Exception($"{transactie.statuscode}: {transactie.kortemelding}")
            Else
                result = True
            End If
        End If
        Return result

    End Function

#End Region

#Region "VWEClient"
    ''' <summary>
    ''' The reseller credentials always come from the class-level VWE settings. The end-user
    ''' credentials come from the arguments unless TestModus replaces them.
    ''' </summary>
    Private Function VWEClientTVI(enduserUsername As String, enduserPassword As String, enduserNr As String, Optional sessionKey As String = "") As VWE.TVI.cClient
        Dim client As New VWE.TVI.cClient
        Dim authenticatie As New VWE.TVI.cAuthenticatie
        Dim reseller As New VWE.TVI.cReseller
        Dim eindgebruiker As New VWE.TVI.cEindgebruiker
        reseller.inlognaam = VWEResellerUser
        reseller.klantnummer = VWEResellerNr
        reseller.wachtwoord = VWEResellerPassword

        eindgebruiker.inlognaam = enduserUsername
        eindgebruiker.klantnummer = enduserNr
        eindgebruiker.wachtwoord = enduserPassword

        ' In test mode the end user is overwritten with the reseller's own login, number and
        ' password, plus a fixed easykey code, so the passed credentials are ignored.
        If TestModus Then 'Als er getest moet worden wordt de gegeven inlognaam reseller belangrijk
            eindgebruiker.inlognaam = VWEResellerUser
            eindgebruiker.klantnummer = VWEResellerNr
            eindgebruiker.wachtwoord = VWEResellerPassword
            eindgebruiker.easykeycode = "000000"
        End If

        authenticatie.reseller = reseller
        authenticatie.eindgebruiker = eindgebruiker

        client.authenticatie = authenticatie
        ' An empty sessionKey still produces a session object, just without a key, so
        ' client.sessie is never Nothing.
        If sessionKey <> "" Then
            client.sessie = New VWE.TVI.cSessie With {
                .sessionkey = sessionKey
            }
        Else
            client.sessie = New VWE.TVI.cSessie
        End If
        ' The reference is the last six digits of the current tick count. For example, ticks
        ' ending in 4123456 give "123456", so two clients built close together may share a value.
        client.referentie = New VWE.TVI.cClientReferentie With {
            .info = Right(Now().Ticks.ToString, 6)
        }
        Return client
    End Function

#End Region


    <DefaultProperty("OK")>
    Public Class Result
        ''' <summary>
        ''' The values are distinct powers of two, so they can be combined as bit flags. All nine
        ''' together give 511.
        ''' </summary>
        Public Enum ErrorCodes As UInt32
            Unknown = 1
            SOAP = 2
            Connection = 4
            Certificate = 8
            Dienst = 16
            DienstOpvraag = 32
            Securityheader = 64
            UsernameToken = 128
            GeenGegevens = 256
        End Enum

        Private m_oK As Boolean
        Public Property OK() As Boolean
            Get
                Return m_oK
            End Get
            Set(ByVal value As Boolean)
                m_oK = value
            End Set
        End Property

        ''' <summary>
        ''' The code is stored as Integer and converted through UInt32 in both directions. Every
        ''' defined flag and combination of flags fits, so the round trip keeps the value.
        ''' </summary>
        Private m_code As Integer
        Public Property Code() As ErrorCodes
            Get
                Return CType(CType(m_code, UInt32), ErrorCodes)
            End Get
            Set(ByVal value As ErrorCodes)
                m_code = CInt(CType(value, UInt32))
            End Set
        End Property

        Private m_message As String
        Public Property Message() As String
            Get
                Return m_message
            End Get
            Set(ByVal value As String)
                ' Two passes collapse double spaces, so four spaces become one. Longer runs can
                ' survive, however: five spaces become three and then two. Replace is called on
                ' the value directly before trimming.
                m_message = value.Replace("  ", " ").Replace("  ", " ").Trim
            End Set
        End Property
        Private m_exception As Exception
        Public Property Exception() As System.Exception
            Get
                Return m_exception
            End Get
            Set(ByVal value As System.Exception)
                m_exception = value
            End Set
        End Property

        ''' <summary>
        ''' A parameterless construction starts as not OK.
        ''' </summary>
        Public Sub New()
            Me.New(False)
        End Sub
        Public Sub New(defaultResult As Boolean)
            Me.OK = defaultResult
        End Sub
        ''' <summary>
        ''' Returns the same value as OK, which the DefaultProperty attribute also names as the
        ''' class's default property.
        ''' </summary>
        Public Function ToBoolean() As Boolean
            Return Me.OK
        End Function
    End Class

End Class
