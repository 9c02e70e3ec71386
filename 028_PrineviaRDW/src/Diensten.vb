' Turns RDW web-service response objects into flat, readable name/value lists, and prepares SOAP
' client proxies for calls to the RDC, VWE, ROB and A2SP providers. CreatePropertyList walks a
' response by reflection and appends formatted lines to one shared list, recursing into arrays
' and, when asked, into nested objects. Both AddSecurityHeaders overloads change a proxy in place
' before its call: they force TLS 1.2, record the provider, set timeout and endpoint, then attach
' client certificates and/or a WSE username token depending on the provider. Errors are not
' thrown; HandleException turns them into a Diensten.Result. CertificateName and TestModus feed
' the certificate search and endpoint choice.
Imports Prinevia.Generic
Imports Prinevia.RDW.RDC.Kentekendata_Raadplegen
Imports Prinevia.RDW.VWE.Dienst_kentekenvoertuigen_v1
Imports System.Web.Services.Protocols
Imports Microsoft.Web.Services3
Imports Prinevia.RDW.RDC.Tenaamstellen_mutatie_uitschrijven
Imports Prinevia.RDW.RDC.ITV_ZK_Uitvoer
Imports Prinevia.RDW.RDC.APK_Keuringsinstantie
Imports Microsoft.Web.Services3.Design
Imports Microsoft.Web.Services3.Security
Imports Microsoft.Web.Services3.Security.Tokens
Imports System.Security.Cryptography.X509Certificates
Imports Prinevia.RDW.VWE.Toegangsverzoeken_v1
Imports System.Net
Imports Prinevia.RDW.RDC
Imports Prinevia.RDW.A2SP

Partial Public Class Diensten

    Private Const KVK_Prinevia As String = "000000000000"

    Private m_pathLogFile As String

    ''' <summary>
    ''' Shared by every Diensten instance rather than held per object, so a value written through
    ''' one instance is seen by all; it starts as RDC.
    ''' </summary>
    Public Shared g_RDWProvider As RDW_Provider = RDW_Provider.RDC

    ''' <summary>
    ''' Passed as the subject argument to X509StoreExtensions.Search in AddSecurityHeaders, next to
    ''' the fixed names RDW, RDC, VWE or A2SP; set it before preparing a proxy.
    ''' </summary>
    Property CertificateName() As String
        Get
            Return m_CertificateName
        End Get
        Set(ByVal value As String)
            m_CertificateName = value
        End Set
    End Property
    ''' <summary>
    ''' When True, AddSecurityHeaders passes it to FixEndpoint for endpoint selection and also loads
    ''' certificates matching the provider's own name besides those matching RDW.
    ''' </summary>
    Property TestModus() As Boolean
        Get
            Return m_testModus
        End Get
        Set(ByVal value As Boolean)
            m_testModus = value
        End Set
    End Property
    Property PathLogFile() As String
        Get
            Return m_pathLogFile
        End Get
        Set(ByVal value As String)
            m_pathLogFile = value
        End Set
    End Property

    ''' <summary>
    ''' Flattens an object graph into name/value lines. addToList is the shared accumulator:
    ''' recursive calls receive and return the same list, so lines appear depth-first in property
    ''' order. Only sealed property types (value types, String, enums, arrays) become lines;
    ''' class-typed properties are entered only when recursive is True. baseName prefixes each line
    ''' name with ' - '. FixZuluBug is passed as False for nested objects, so only top-level and
    ''' array-element dates get the RDC time correction.
    ''' </summary>
    Private Function CreatePropertyList(ByVal value As Object, ByVal provider As RDW_Provider, Optional ByRef addToList As List(Of PropertyList) = Nothing, Optional ByVal recursive As Boolean = False, Optional ByVal baseName As String = "", Optional FixZuluBug As Boolean = True) As List(Of PropertyList)
        Dim myResult As List(Of PropertyList)
        If addToList IsNot Nothing Then
            myResult = addToList
        Else
            myResult = New List(Of PropertyList)
        End If

        ' Nothing and strings add no lines; a String reached as an array element is not broken
        ' down into its own properties.
        If value Is Nothing Then
            Return myResult
        End If

        If TypeOf (value) Is String Then
            Return myResult
        End If

        ' GetProperties returns public properties; an indexed one makes GetValue(value, Nothing)
        ' throw, which the per-property Try absorbs.
        Dim props As Reflection.PropertyInfo() = value.GetType().GetProperties()
        For Each prop As Reflection.PropertyInfo In props
            ' Each property has its own Try, so a failing getter skips only that property and
            ' lines added earlier stay in the list.
            Try
                If prop IsNot Nothing Then
                    If prop.CanRead Then
                        ' Properties that are Nothing give neither a line nor recursion.
                        If prop.GetValue(value, Nothing) IsNot Nothing Then
                            ' Sealed covers value types, String, enums and array types;
                            ' class-typed properties go to the Else branch further down.
                            If prop.PropertyType.IsSealed Then
                                Dim propertyLine As New PropertyList
                                ' Example: baseName 'Voertuig (2)' with property Merk yields
                                ' 'Voertuig (2) - ' followed by what StringToReadableFormat makes
                                ' of Merk.
                                If baseName <> "" Then
                                    propertyLine.Name = baseName & " - " & StringToReadableFormat(prop.Name)
                                Else
                                    propertyLine.Name = StringToReadableFormat(prop.Name)
                                End If

                                If prop.PropertyType.IsEnum Then
                                    ' Enum values are shown by member name with every 'Item'
                                    ' removed, so a member named Item1 displays as 1.
                                    propertyLine.Value = System.Enum.GetName(prop.PropertyType, prop.GetValue(value, Nothing)).Replace("Item", "")
                                Else
                                    If prop.PropertyType.IsArray Then
                                        ' A filled array gets no value of its own; each element is
                                        ' listed instead, unless the array name contains
                                        ' NIEUWSBERICHT. An empty array gets an empty value and is
                                        ' dropped by the Trim check below.
                                        Dim cnt As Integer = CType(prop.GetValue(value, Nothing), Array).Length
                                        If cnt > 0 Then
                                            If prop.Name.ToUpper.IndexOf("NIEUWSBERICHT") < 0 Then
                                                For i As Integer = 0 To cnt - 1
                                                    Dim anArray As Object = CType(prop.GetValue(value, Nothing), Array).GetValue(i)
                                                    ' Element prefixes are 1-based, e.g. the third
                                                    ' element uses '<array name> (3)'. recursive is
                                                    ' False, so class-typed properties inside an element
                                                    ' are skipped, while FixZuluBug stays True for its
                                                    ' dates.
                                                    CreatePropertyList(anArray, provider, myResult, False, propertyLine.Name & " (" & (i + 1).ToString & ")", True)
                                                Next i
                                            End If
                                        Else
                                            propertyLine.Value = ""
                                        End If

                                    Else
                                        If prop.PropertyType Is GetType(Date) Then
                                            Dim myDate As Date = CType(prop.GetValue(value, Nothing), Date)
                                            ' Comparing a Date with Nothing tests for
                                            ' Date.MinValue, so an unset date becomes an empty
                                            ' value and is dropped.
                                            If myDate <> Nothing Then
                                                ' Three cases: exact midnight prints only the date;
                                                ' a value whose date part equals Date.MinValue's
                                                ' date prints only the time (14:30 becomes '14:30');
                                                ' anything else prints both. Only the two cases with
                                                ' a time part go through FixZuluBugRDW, and only for
                                                ' RDC with FixZuluBug set.
                                                If myDate.TimeOfDay = TimeSpan.Zero Then
                                                    propertyLine.Value = myDate.ToString("dd-MM-yyyy")
                                                ElseIf myDate.Date = Nothing Then
                                                    If provider = RDW_Provider.RDC Then
                                                        If FixZuluBug Then
                                                            myDate = GenericFunctions.FixZuluBugRDW(myDate)
                                                        End If
                                                    End If
                                                    propertyLine.Value = myDate.ToString("HH:mm")
                                                Else
                                                    If provider = RDW_Provider.RDC Then
                                                        If FixZuluBug Then
                                                            myDate = GenericFunctions.FixZuluBugRDW(myDate)
                                                        End If
                                                    End If
                                                    propertyLine.Value = myDate.ToString("dd-MM-yyyy HH:mm")
                                                End If

                                            Else
                                                propertyLine.Value = ""
                                            End If
                                        ElseIf prop.PropertyType Is GetType(Decimal) Then
                                            Dim myDec As Decimal = CType(prop.GetValue(value, Nothing), Decimal)
                                            'bugfix:
                                            If prop.Name.ToUpper.IndexOf("CUSUM") >= 0 Then
                                                myDec = myDec / 10
                                            End If
                                            propertyLine.Value = myDec.ToString("0.00")
                                        ElseIf prop.PropertyType Is GetType(Double) Then
                                            Dim myDbl As Double = CType(prop.GetValue(value, Nothing), Double)
                                            propertyLine.Value = myDbl.ToString("0.00")

                                        ElseIf prop.PropertyType Is GetType(Boolean) Then
                                            ' Booleans display as Ja or Nee.
                                            propertyLine.Value = CType(IIf(CType(prop.GetValue(value, Nothing), Boolean), "Ja", "Nee"), String)
                                        Else
                                            propertyLine.Value = prop.GetValue(value, Nothing).ToString
                                        End If
                                    End If
                                End If
                                ' Blanking these values makes the Trim check below drop them. The
                                ' Specified test is case-sensitive and ignores a match at the
                                ' start of the name; the other names match in any case. The value
                                ' was already formatted above, so its getter still runs.
                                If prop.Name.IndexOf("Specified") > 0 OrElse
                                    prop.Name.ToUpper.IndexOf("APKRAPPORT") >= 0 OrElse
                                    prop.Name.ToUpper.IndexOf("PDF") >= 0 OrElse
                                    prop.Name.ToUpper.IndexOf("DOCUMENTDATA") >= 0 OrElse
                                    prop.Name.ToUpper.IndexOf("DEEL2DOCUMENT") >= 0 OrElse
                                    prop.Name.ToUpper.IndexOf("PINCODE") >= 0 OrElse
                                    prop.Name.ToUpper.IndexOf("NIEUWSBERICHT") >= 0 Then
                                    propertyLine.Value = ""
                                End If
                                ' Follows the XmlSerializer pattern where a Boolean
                                ' <Name>Specified property tells whether <Name> was sent. The line
                                ' is kept when no companion exists or it is True; a False
                                ' companion, or one that is not Boolean, suppresses it. Example:
                                ' Aantal = 0 with AantalSpecified = False adds nothing, whereas
                                ' without a companion the line '0' would be listed.
                                Dim propSpecified As Reflection.PropertyInfo = value.GetType().GetProperty(prop.Name & "Specified")
                                If propSpecified Is Nothing OrElse (propSpecified.PropertyType Is GetType(Boolean) AndAlso CBool(propSpecified.GetValue(value, Nothing))) Then
                                    ' Empty or whitespace-only values are never added.
                                    If propertyLine.Value.Trim <> "" Then
                                        myResult.Add(propertyLine)
                                    End If
                                End If
                            Else
                                'maar dan wel doen als 'recursive' wordt aangeroepen.
                                If recursive Then
                                    ' Nested objects are entered only in recursive mode and skip
                                    ' names containing CLIENT, LOGINRESULT or SYNCROOT. The child
                                    ' prefix is just this property's readable name, not joined
                                    ' with the current baseName, and everything below gets
                                    ' FixZuluBug = False.
                                    If prop.Name.ToUpper.IndexOf("CLIENT") < 0 AndAlso
                                        prop.Name.ToUpper.IndexOf("LOGINRESULT") < 0 AndAlso
                                        prop.Name.ToUpper.IndexOf("SYNCROOT") < 0 Then
                                        myResult = CreatePropertyList(prop.GetValue(value, Nothing), provider, myResult, True, StringToReadableFormat(prop.Name), False)
                                    End If

                                End If

                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                'negeren
            End Try
        Next
        ' When addToList was given, this is that same list with the new lines appended.
        Return myResult
    End Function

    ''' <summary>
    ''' Nothing gives an empty string instead of an exception.
    ''' </summary>
    Public Function Base64Encode(ByVal data As Byte()) As String
        If data Is Nothing Then Return ""

        Return System.Convert.ToBase64String(data)
    End Function

    Public Function Base64Decode(ByVal base64 As String) As Byte()
        ' Nothing or an empty string returns Nothing, not an empty array.
        If String.IsNullOrEmpty(base64) Then Return Nothing

        ' If the whole string fails to decode, only its first half is decoded. Length / 2 is
        ' floating division converted to Integer with round-half-to-even, e.g. a 16-character
        ' string is retried with its first 8 characters. An exception from the second attempt
        ' reaches the caller.
        Try
            Return System.Convert.FromBase64String(base64)
        Catch e As System.Exception
            ' try to recover mail base64-encoded string, for which only the first half of the encoding was base64-encoded, not the trailing half...
            Return System.Convert.FromBase64String(base64.Substring(0, base64.Length / 2))
        End Try

    End Function

    ''' <summary>
    ''' Prepares a generated SOAP proxy for one provider. RDC gets certificates plus a username
    ''' token, ROB only a username token, VWE and A2SP only certificates, so username and password
    ''' matter only for RDC and ROB. An explicit endpointUrl wins over the URL FixEndpoint derives
    ''' from the proxy's current URL and TestModus. A provider value without a Case below leaves URL
    ''' and credentials untouched.
    ''' </summary>
    Public Function AddSecurityHeaders(ByVal proxy As SoapHttpClientProtocol, _
                                       ByVal username As String, ByVal password As String, _
                                       ByVal provider As RDW_Provider, _
                                       Optional ByVal certificateIssuer As String = "RDW Diensten", _
                                       Optional ByVal endpointUrl As String = Nothing) As Diensten.Result
        ' Starts as success; only a caught exception replaces it, and with nested Try blocks the
        ' innermost failing step decides the error code.
        Dim myResult As New Diensten.Result(True)
        ' ServicePointManager is process-wide, so this forces TLS 1.2 for every later HTTPS
        ' connection in the process, not only for this proxy.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Try
            SetRDWProvider(provider)
            ' Timeout is in milliseconds, i.e. 60 seconds per call.
            proxy.Timeout = 60000
            Select provider
                Case RDW_Provider.RDC
                    ' myProxy is the same object seen as a WSE proxy; whichever branch runs writes
                    ' the one Url.
                    Dim myProxy As Microsoft.Web.Services3.WebServicesClientProtocol = Nothing
                    If TypeOf proxy Is WebServicesClientProtocol Then
                        myProxy = CType(proxy, WebServicesClientProtocol)
                    End If
                    ' In VB, '<> Nothing' is also False for an empty string, so passing '' behaves
                    ' like omitting endpointUrl.
                    If endpointUrl <> Nothing Then
                        If myProxy IsNot Nothing Then
                            myProxy.Url = endpointUrl
                        Else
                            proxy.Url = endpointUrl
                        End If
                    Else
                        If myProxy IsNot Nothing Then
                            myProxy.Url = FixEndpoint(proxy.Url, provider, m_testModus)
                        Else
                            proxy.Url = FixEndpoint(proxy.Url, provider, m_testModus)

                        End If
                    End If

                    Try
                        ' Only whether certificateIssuer is empty matters: an empty value skips
                        ' certificate loading, and the names actually searched are the literals
                        ' below.
                        If certificateIssuer <> "" Then
                            ' Certificates come from the current user's personal store, opened
                            ' read-only; every match is added, so several may be attached.
                            Dim MyStore As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                            MyStore.Open(OpenFlags.ReadOnly)
                            For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "RDW", Me.m_CertificateName, False)
                                proxy.ClientCertificates.Add(c)
                            Next
                            ' In test mode, certificates matching RDC are added alongside those
                            ' matching RDW.
                            If m_testModus Then
                                For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "RDC", Me.m_CertificateName, False)
                                    proxy.ClientCertificates.Add(c)
                                Next
                            End If
                            MyStore.Close()

                        End If
                        ' This Try sits inside the certificate Try after loading, so a certificate
                        ' failure skips the token and reports Certificate, while a failure here
                        ' reports UsernameToken.
                        Try
                            ' WSE 3 username token carrying the password in plain text;
                            ' UsernameOverTransportAssertion puts it in the message header and
                            ' depends on the HTTPS transport.
                            Dim myUNT = New UsernameToken(username, password, PasswordOption.SendPlainText)

                            Dim xPolicy As New Policy(New PolicyAssertion() {})
                            xPolicy.Assertions.Add(New UsernameOverTransportAssertion())

                            ' Only a WSE proxy can carry the token and policy; any other proxy
                            ' gets none, and no error is reported.
                            If TypeOf proxy Is WebServicesClientProtocol Then
                                With CType(proxy, WebServicesClientProtocol)
                                    .SetClientCredential(Of Microsoft.Web.Services3.Security.Tokens.UsernameToken)(myUNT)
                                    .SetPolicy(xPolicy)
                                End With
                            End If
                        Catch ex As Exception
                            myResult = Me.HandleException(ex, proxy, Diensten.Result.ErrorCodes.UsernameToken, Nothing, "")
                        End Try

                    Catch ex As Exception
                        myResult = Me.HandleException(ex, proxy, Diensten.Result.ErrorCodes.Certificate, Nothing, "")
                    End Try

                ' VWE uses certificates only; here the last Search argument is True, whereas RDC
                ' passes False.
                Case RDW_Provider.VWE
                    If endpointUrl <> Nothing Then
                        proxy.Url = endpointUrl
                    Else
                        proxy.Url = FixEndpoint(proxy.Url, provider, m_testModus)
                    End If
                    Try
                        If certificateIssuer <> "" Then
                            Dim MyStore As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                            MyStore.Open(OpenFlags.ReadOnly)
                            For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "RDW", Me.m_CertificateName, True)
                                proxy.ClientCertificates.Add(c)
                            Next
                            If m_testModus Then
                                For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "VWE", Me.m_CertificateName, True)
                                    proxy.ClientCertificates.Add(c)
                                Next
                            End If
                            MyStore.Close()
                        End If
                    Catch ex As Exception
                        myResult = Me.HandleException(ex, proxy, Diensten.Result.ErrorCodes.Certificate, Nothing, "")
                    End Try

                ' ROB authenticates by username token only; no certificates are loaded even when
                ' certificateIssuer is set.
                Case RDW_Provider.ROB
                    If endpointUrl <> Nothing Then
                        proxy.Url = endpointUrl
                    Else
                        proxy.Url = FixEndpoint(proxy.Url, provider, m_testModus)
                    End If
                    Try
                        Dim myUNT = New UsernameToken(username, password, PasswordOption.SendPlainText)

                        Dim xPolicy As New Policy(New PolicyAssertion() {})
                        xPolicy.Assertions.Add(New UsernameOverTransportAssertion())

                        If TypeOf proxy Is WebServicesClientProtocol Then
                            With CType(proxy, WebServicesClientProtocol)
                                .SetClientCredential(Of Microsoft.Web.Services3.Security.Tokens.UsernameToken)(myUNT)
                                .SetPolicy(xPolicy)
                            End With
                        End If
                    Catch ex As Exception
                        myResult = Me.HandleException(ex, proxy, Diensten.Result.ErrorCodes.UsernameToken, Nothing, "")
                    End Try

                ' A2SP, like VWE, uses certificates only; test mode adds matches for A2SP.
                Case RDW_Provider.A2SP
                    If endpointUrl <> Nothing Then
                        proxy.Url = endpointUrl
                    Else
                        proxy.Url = FixEndpoint(proxy.Url, provider, m_testModus)
                    End If
                    Try
                        If certificateIssuer <> "" Then
                            Dim MyStore As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                            MyStore.Open(OpenFlags.ReadOnly)
                            For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "RDW", Me.m_CertificateName, True)
                                proxy.ClientCertificates.Add(c)
                            Next
                            If m_testModus Then
                                For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "A2SP", Me.m_CertificateName, True)
                                    proxy.ClientCertificates.Add(c)
                                Next
                            End If
                            MyStore.Close()

                        End If

                    Catch ex As Exception
                        myResult = Me.HandleException(ex, proxy, Diensten.Result.ErrorCodes.Certificate, Nothing, "")
                    End Try
            End Select
        Catch ex As Exception
            ' Catches failures outside the inner blocks, such as in SetRDWProvider or FixEndpoint,
            ' under the Securityheader code.
            myResult = Me.HandleException(ex, proxy, Diensten.Result.ErrorCodes.Securityheader, Nothing, "")
        End Try

        Return myResult
    End Function

    ''' <summary>
    ''' Same flow as the SoapHttpClientProtocol overload, for proxies reached through
    ''' IDienstClientProxy, which supplies Timeout, Url and ClientCertificates. For RDC the URL is
    ''' set directly through the interface, with no separate WSE-typed variable.
    ''' </summary>
    Public Function AddSecurityHeaders(ByVal proxy As IDienstClientProxy,
                                       ByVal username As String, ByVal password As String,
                                       ByVal provider As RDW_Provider,
                                       Optional ByVal certificateIssuer As String = "RDW Diensten",
                                       Optional ByVal endpointUrl As String = Nothing) As Diensten.Result
        Dim myResult As New Diensten.Result(True)
        ' Same process-wide TLS 1.2 setting as in the other overload.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Try
            SetRDWProvider(provider)
            proxy.Timeout = 60000
            Select provider
                Case RDW_Provider.RDC
                    If endpointUrl <> Nothing Then
                        proxy.Url = endpointUrl
                    Else
                        proxy.Url = FixEndpoint(proxy.Url, provider, m_testModus)

                    End If

                    Try
                        If certificateIssuer <> "" Then
                            Dim MyStore As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                            MyStore.Open(OpenFlags.ReadOnly)
                            For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "RDW", Me.m_CertificateName, False)
                                proxy.ClientCertificates.Add(c)
                            Next
                            If m_testModus Then
                                For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "RDC", Me.m_CertificateName, False)
                                    proxy.ClientCertificates.Add(c)
                                Next
                            End If
                            MyStore.Close()

                        End If
                        Try
                            Dim myUNT = New UsernameToken(username, password, PasswordOption.SendPlainText)

                            Dim xPolicy As New Policy(New PolicyAssertion() {})
                            xPolicy.Assertions.Add(New UsernameOverTransportAssertion())

                            ' The runtime type decides: an IDienstClientProxy implementation that
                            ' is not a WebServicesClientProtocol receives no username token.
                            If TypeOf proxy Is WebServicesClientProtocol Then
                                With CType(proxy, WebServicesClientProtocol)
                                    .SetClientCredential(Of Microsoft.Web.Services3.Security.Tokens.UsernameToken)(myUNT)
                                    .SetPolicy(xPolicy)
                                End With
                            End If
                        Catch ex As Exception
                            ' HandleException takes a SoapHttpClientProtocol, so the interface
                            ' reference is cast before being passed on.
                            myResult = Me.HandleException(ex, CType(proxy, SoapHttpClientProtocol), Diensten.Result.ErrorCodes.UsernameToken, Nothing, "")
                        End Try

                    Catch ex As Exception
                        myResult = Me.HandleException(ex, CType(proxy, SoapHttpClientProtocol), Diensten.Result.ErrorCodes.Certificate, Nothing, "")
                    End Try

                ' Certificate-only setup, matching the VWE case of the other overload.
                Case RDW_Provider.VWE
                    If endpointUrl <> Nothing Then
                        proxy.Url = endpointUrl
                    Else
                        proxy.Url = FixEndpoint(proxy.Url, provider, m_testModus)
                    End If
                    Try
                        If certificateIssuer <> "" Then
                            Dim MyStore As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                            MyStore.Open(OpenFlags.ReadOnly)
                            For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "RDW", Me.m_CertificateName, True)
                                proxy.ClientCertificates.Add(c)
                            Next
                            If m_testModus Then
                                For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "VWE", Me.m_CertificateName, True)
                                    proxy.ClientCertificates.Add(c)
                                Next

                            End If
                            MyStore.Close()

                        End If
                    Catch ex As Exception
                        myResult = Me.HandleException(ex, CType(proxy, SoapHttpClientProtocol), Diensten.Result.ErrorCodes.Certificate, Nothing, "")
                    End Try

                ' Username token only, matching the ROB case of the other overload.
                Case RDW_Provider.ROB
                    If endpointUrl <> Nothing Then
                        proxy.Url = endpointUrl
                    Else
                        proxy.Url = FixEndpoint(proxy.Url, provider, m_testModus)
                    End If
                    Try
                        Dim myUNT = New UsernameToken(username, password, PasswordOption.SendPlainText)

                        Dim xPolicy As New Policy(New PolicyAssertion() {})
                        xPolicy.Assertions.Add(New UsernameOverTransportAssertion())

                        If TypeOf proxy Is WebServicesClientProtocol Then
                            With CType(proxy, WebServicesClientProtocol)
                                .SetClientCredential(Of Microsoft.Web.Services3.Security.Tokens.UsernameToken)(myUNT)
                                .SetPolicy(xPolicy)
                            End With
                        End If
                    Catch ex As Exception
                        myResult = Me.HandleException(ex, CType(proxy, SoapHttpClientProtocol), Diensten.Result.ErrorCodes.UsernameToken, Nothing, "")
                    End Try

                ' Certificate-only setup, matching the A2SP case of the other overload.
                Case RDW_Provider.A2SP
                    If endpointUrl <> Nothing Then
                        proxy.Url = endpointUrl
                    Else
                        proxy.Url = FixEndpoint(proxy.Url, provider, m_testModus)
                    End If
                    Try
                        If certificateIssuer <> "" Then
                            Dim MyStore As X509Store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
                            MyStore.Open(OpenFlags.ReadOnly)
                            For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "RDW", Me.m_CertificateName, True)
                                proxy.ClientCertificates.Add(c)
                            Next
                            If m_testModus Then
                                For Each c As X509Certificate2 In X509StoreExtensions.Search(MyStore, "A2SP", Me.m_CertificateName, True)
                                    proxy.ClientCertificates.Add(c)
                                Next
                            End If
                            MyStore.Close()

                        End If

                    Catch ex As Exception
                        myResult = Me.HandleException(ex, CType(proxy, SoapHttpClientProtocol), Diensten.Result.ErrorCodes.Certificate, Nothing, "")
                    End Try
            End Select
        Catch ex As Exception
            myResult = Me.HandleException(ex, CType(proxy, SoapHttpClientProtocol), Diensten.Result.ErrorCodes.Securityheader, Nothing, "")
        End Try

        ' Success unless one of the handlers above replaced the result.
        Return myResult
    End Function


End Class
