' Base class for ASMX web services that checks client and application access and logs every check
' to the database through DboWebService. Each log entry records the WebServiceId property rather
' than any id passed to a check method. A derived service must therefore set WebServiceId before
' calling those methods, for instance in an InitWebService override. Check methods return a flag,
' a context or an account id, and log a granted or refused entry either way. GetResultSet wraps a
' DataTable in a DataSet for returning.
Imports System.Web.Services


<System.CLSCompliant(True)> _
Public Class EwBaseWebService
    Inherits WebService

#Region " Properties "

    Private m_userContext As EwUserContext = Nothing
    Private m_webServiceId As Integer

    ''' <summary>
    ''' Client and server host properties read the current request's Context, so they are only
    ''' usable while a request is being handled.
    ''' </summary>
    Protected ReadOnly Property ClientHostIP As String
        Get
            Return Context.Request.UserHostAddress
        End Get
    End Property

    Protected ReadOnly Property ClientHostName As String
        Get
            Return Context.Request.UserHostAddress
        End Get
    End Property

    Protected ReadOnly Property ServerHostName As String
        Get
            Return Context.Request.ServerVariables("SERVER_NAME")
        End Get
    End Property


    Protected Property UserContext As EwUserContext
        Get
            Return m_userContext
        End Get
        Set(value As EwUserContext)
            m_userContext = value
        End Set
    End Property

    Protected Property WebServiceId As Integer
        Get
            Return m_webServiceId
        End Get
        Set(value As Integer)
            m_webServiceId = value
        End Set
    End Property

#Region " Constructor(s) "

    ''' <summary>
    ''' InitWebService runs from the base constructor, so an override executes before the derived
    ''' class's constructor body and field initializers.
    ''' </summary>
    Sub New()
        Me.InitWebService()
    End Sub

#End Region


    ''' <summary>
    ''' Delegates the network check for this service, application and client address to
    ''' DboWebService and logs the outcome with account id 0.
    ''' </summary>
    Protected Function HasClientAccess(ByVal connectionString As String, ByVal appId As Integer) As Boolean
        Dim bOk As Boolean = DboWebService.GetWebServiceAccess(connectionString, Me.WebServiceId, appId, Me.ClientHostIP, Me.ClientHostName)
        If bOk Then
            Me.LogMessage(connectionString, 0, True, String.Format("Netwerk toegang verleend. Applicatie {0} voor {1}", appId, Me.ClientHostName))
            Return bOk
        Else
            Me.LogMessage(connectionString, 0, False, String.Format("Netwerk toegang afgewezen. Applicatie {0} voor {1}", appId, Me.ClientHostName))
            Return bOk
        End If
    End Function

    Protected Overridable Sub InitWebService()
    End Sub

    Protected Function GetResultSet(ByVal dt As DataTable) As DataSet
        Return Me.GetResultSet(dt, "ResultSet")
    End Function

    Protected Function GetResultSet(ByVal dt As DataTable, ByVal resultName As String) As DataSet
        ' Example: the default name gives DataSet "ResultSet" holding table "ResultSetTable".
        ' Tables.Add throws when dt already belongs to another DataSet.
        dt.TableName = resultName & "Table"
        Dim ds As New DataSet With {.DataSetName = resultName}
        ds.Tables.Add(dt)
        Return ds
    End Function

    ''' <summary>
    ''' Returns Nothing when EwUserContext.Create does; the log entry carries the account id only on
    ''' success, else 0.
    ''' </summary>
    Protected Function GetUserContext(ByVal connectionString As String, ByVal webServiceId As Integer, ByVal appId As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String) As EwUserContext
        Dim uc As EwUserContext
        uc = EwUserContext.Create(connectionString, webServiceId, appId, appSecret, userName, userPassword)
        If uc Is Nothing Then
            LogMessage(connectionString, 0, False, String.Format("Applicatie toegang afgewezen. WEBID={0} APPID={1} UN={2}", webServiceId, appId, userName))
        Else
            LogMessage(connectionString, uc.WebServiceAccountId, True, String.Format("Applicatie toegang verleend. WEBID={0} APPID={1} UN={2}", webServiceId, appId, userName))
        End If
        Return uc
    End Function

    ''' <summary>
    ''' Same flow as GetUserContext, built on EwSalesContext.Create.
    ''' </summary>
    Protected Function GetSalesContext(ByVal connectionString As String, ByVal webServiceId As Integer, ByVal appId As Integer, ByVal appSecret As String, ByVal userName As String, ByVal userPassword As String) As EwSalesContext
        Dim sc As EwSalesContext = EwSalesContext.Create(connectionString, webServiceId, appId, appSecret, userName, userPassword)
        If sc Is Nothing Then
            LogMessage(connectionString, 0, False, String.Format("Applicatie toegang afgewezen. WEBID={0} APPID={1} UN={2}", webServiceId, appId, userName))
        Else
            LogMessage(connectionString, sc.WebServiceAccountId, True, String.Format("Applicatie toegang verleend. WEBID={0} APPID={1} UN={2}", webServiceId, appId, userName))
        End If
        Return sc
    End Function

    ''' <summary>
    ''' Returns -1 when no account row matches the service, application and secret; otherwise the
    ''' WebServiceAccountId column, which is also logged.
    ''' </summary>
    Protected Function GetWebserviceAccountID(ByVal connectionString As String, ByVal webServiceId As Integer, ByVal appId As Integer, ByVal appSecret As String) As Integer

        Dim dr As DataRow = DboWebService.GetWebServiceAccount(connectionString, webServiceId, appId, appSecret)

        If dr Is Nothing Then
            LogMessage(connectionString, 0, False, String.Format("Applicatie toegang afgewezen. WEBID={0} APPID={1}", webServiceId, appId))
            Return -1
        Else
            Dim webServiceAccountId As Integer = CInt(dr("WebServiceAccountId"))
            LogMessage(connectionString, webServiceAccountId, True, String.Format("Applicatie toegang verleend. WEBID={0} APPID={1}", webServiceId, appId))
            Return webServiceAccountId
        End If

    End Function

    ''' <summary>
    ''' Every entry records Me.WebServiceId and the client and server host names alongside the
    ''' caller's account id and result.
    ''' </summary>
    Protected Sub LogMessage(ByVal connectionString As String, ByVal webServiceAccountId As Integer, ByVal resultOk As Boolean, ByVal message As String)
        DboWebService.InsertWebServiceLog(connectionString, Me.WebServiceId, webServiceAccountId, resultOk, Me.ClientHostName, Me.ServerHostName, message)
    End Sub

#End Region

End Class
