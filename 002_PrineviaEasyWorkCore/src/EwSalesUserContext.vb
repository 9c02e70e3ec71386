''' <summary>
''' Builds login contexts for web service callers and reads single settings rows. Both context
''' factories first look up the web service account for the app id and secret, then resolve the
''' user, and only then fill a new context, so a returned context always carries both ids. Any
''' lookup that finds no row makes the factory return Nothing instead of throwing. EwSalesContext
''' resolves a sales representative number through the GetSalesLogin statement, while EwUserContext
''' resolves a customer number from an MGID number, a UID user name, a customer web login or a KIL
''' login. EwDataField wraps one named row read through DboEwData.GetField.
''' </summary>
<CLSCompliant(True)>
Public Class EwSalesContext
    Private m_appId As Integer
    Private m_appSecret As String
    Private m_userName As String
    Private m_userId As Integer
    Private m_userPassword As String
    Private m_webServiceAccountId As Integer
    Private m_webServiceId As Integer

    Public Property AppId As Integer
        Get
            Return m_appId
        End Get
        Set(value As Integer)
            m_appId = value
        End Set
    End Property

    Public Property AppSecret As String
        Get
            Return m_appSecret
        End Get
        Set(value As String)
            m_appSecret = value
        End Set
    End Property

    Public Property UserName As String
        Get
            Return m_userName
        End Get
        Set(value As String)
            m_userName = value
        End Set
    End Property

    Public Property UserId As Integer
        Get
            Return m_userId
        End Get
        Set(value As Integer)
            m_userId = value
        End Set
    End Property

    Public Property UserPassword As String
        Get
            Return m_userPassword
        End Get
        Set(value As String)
            m_userPassword = value
        End Set
    End Property

    Public Property WebServiceAccountId As Integer
        Get
            Return m_webServiceAccountId
        End Get
        Set(value As Integer)
            m_webServiceAccountId = value
        End Set
    End Property

    Public Property WebServiceId As Integer
        Get
            Return m_webServiceId
        End Get
        Set(value As Integer)
            m_webServiceId = value
        End Set
    End Property

    ''' <summary>
    ''' Two lookups must both return a row: the account for webServiceId, appId and appSecret, then
    ''' the sales login for userName and userPassword; either miss returns Nothing before any
    ''' context is built.
    ''' </summary>
    Public Shared Function Create(connectionString As String, webServiceId As Integer, appId As Integer, appSecret As String, userName As String, userPassword As String) As EwSalesContext
        Dim webServiceAccountId As Integer = 0
        Dim r As DataRow = DboWebService.GetWebServiceAccount(connectionString, webServiceId, appId, appSecret)
        If r Is Nothing Then
            Return Nothing
        Else
            ' The row value is an Object converted to Integer on assignment, so the column must
            ' hold a number.
            webServiceAccountId = r("WebServiceAccountId")
        End If

        ' Now for the user
        Dim userId As Integer = 0
        Dim extCmd As New Prinevia.QuickORM.ExtSqlCommand(My.Resources.SqlStatements.GetSalesLogin) With {.ConnectionString = connectionString}
        extCmd.AddSqlParameter("@username", userName)
        extCmd.AddSqlParameter("@password", userPassword)
        ' Only the first row counts, so if several logins match the name and password, the first
        ' one returned decides the representative number.
        Dim rSl As DataRow = extCmd.GetFirstDataRow
        If rSl Is Nothing Then
            Return Nothing
        Else
            userId = rSl("vwvt_Vertegenwoordigersnr")
        End If

        ' Nu de Context vullen
        Dim context As New EwSalesContext
        context.AppId = appId
        context.AppSecret = appSecret
        context.UserName = userName
        context.UserPassword = userPassword
        context.WebServiceId = webServiceId
        context.UserId = userId
        context.WebServiceAccountId = webServiceAccountId

        Return context
    End Function

End Class

<CLSCompliant(True)>
Public Class EwUserContext
    Private m_appId As Integer
    Private m_appSecret As String
    Private m_userName As String
    Private m_userId As Integer
    Private m_userPassword As String
    Private m_webServiceAccountId As Integer
    Private m_webServiceId As Integer

    Public Property AppId As Integer
        Get
            Return m_appId
        End Get
        Set(value As Integer)
            m_appId = value
        End Set
    End Property

    Public Property AppSecret As String
        Get
            Return m_appSecret
        End Get
        Set(value As String)
            m_appSecret = value
        End Set
    End Property

    Public Property UserName As String
        Get
            Return m_userName
        End Get
        Set(value As String)
            m_userName = value
        End Set
    End Property

    Public Property UserId As Integer
        Get
            Return m_userId
        End Get
        Set(value As Integer)
            m_userId = value
        End Set
    End Property

    Public Property UserPassword As String
        Get
            Return m_userPassword
        End Get
        Set(value As String)
            m_userPassword = value
        End Set
    End Property

    Public Property WebServiceAccountId As Integer
        Get
            Return m_webServiceAccountId
        End Get
        Set(value As Integer)
            m_webServiceAccountId = value
        End Set
    End Property

    Public Property WebServiceId As Integer
        Get
            Return m_webServiceId
        End Get
        Set(value As Integer)
            m_webServiceId = value
        End Set
    End Property

    ''' <summary>
    ''' Checks run in a fixed order: account, MGID login, UID name, customer web login, then KIL
    ''' login as fallback; the first failure that matters returns Nothing.
    ''' </summary>
    Public Shared Function Create(connectionString As String, webServiceId As Integer, appId As Integer, appSecret As String, userName As String, userPassword As String) As EwUserContext
        Dim webServiceAccountId As Integer = 0
        Dim mgidLogin As Boolean = False

        Dim r As DataRow = DboWebService.GetWebServiceAccount(connectionString, webServiceId, appId, appSecret)
        If r Is Nothing Then
            Return Nothing
        Else
            webServiceAccountId = r("WebServiceAccountId")
        End If

        ' Now for the user
        Dim userId As Integer = 0

        ' Check login from MGID-app
        If userName.ToUpper = "_MGID_" Then
            ' For an MGID login the password carries the MGID number; Integer.Parse throws on a
            ' non-numeric password instead of returning Nothing, and -1 from the helper means no
            ' customer is linked.
            userId = GetKlantNrFromMGID(connectionString, Integer.Parse(userPassword))
            If userId = -1 Then
                Return Nothing
            End If
            ' This flag makes the web-login check below skip the KIL fallback, so a found MGID
            ' number alone admits the user.
            mgidLogin = True
        End If

        ' User via KIL CheckLogin from UserName=UIDxxxx
        If userName.ToUpper.StartsWith("UID") Then
            ' The text after "UID" becomes the customer number, e.g. "uid1234" gives 1234 because
            ' the prefix test is upper-cased; a non-numeric rest leaves userId at 0, as does any
            ' other name.
            Integer.TryParse(userName.Substring(3), userId)
        End If

        ' Klant- (op klantnummer i.c.m. wachtwoord) of KIL-login
        Dim rKL As DataRow
        ' With And rather than AndAlso, CheckKlantWebLogin runs even for an MGID login, but its
        ' result is then ignored. Otherwise a failed web login, e.g. "UID1234" with a wrong
        ' password, falls back to GetKIL with the name and password, whose kil_klantnr replaces
        ' userId.
        If DboWebService.CheckKlantWebLogin(connectionString, userId, userPassword) = False And mgidLogin = False Then
            rKL = DboKIL.GetKIL(connectionString, userName, userPassword)
            If rKL Is Nothing Then
                Return Nothing
            Else
                userId = rKL("kil_klantnr")
            End If
        End If

        ' Nu de Context vullen
        Dim context As New EwUserContext
        context.AppId = appId
        context.AppSecret = appSecret
        context.UserName = userName
        context.UserPassword = userPassword
        context.WebServiceId = webServiceId
        context.UserId = userId
        context.WebServiceAccountId = webServiceAccountId

        Return context
    End Function

    ''' <summary>
    ''' Returns kmgi_Klantnr of the first matching row, or -1 when the MGID number has no row, which
    ''' Create treats as a failed login.
    ''' </summary>
    Private Shared Function GetKlantNrFromMGID(connectionString As String, mgid As Integer) As Integer
        Dim cmd As Prinevia.QuickORM.ExtSqlCommand
        cmd = New Prinevia.QuickORM.ExtSqlCommand(My.Resources.SqlStatements.GetKlantnrByMGID, False, connectionString)
        cmd.AddSqlParameter("@mgid", mgid)
        Dim r As DataRow = cmd.GetFirstDataRow
        If r IsNot Nothing Then
            Return r!kmgi_Klantnr
        Else
            Return -1
        End If
    End Function

End Class

Public Class EwDataField
    Private m_fieldName As String
    Private m_remarks As String
    Private m_value As String

    Public Property FieldName As String
        Get
            Return m_fieldName
        End Get
        Set(value As String)
            m_fieldName = value
        End Set
    End Property

    Public Property Remarks As String
        Get
            Return m_remarks
        End Get
        Set(value As String)
            m_remarks = value
        End Set
    End Property

    Public Property Value As String
        Get
            Return m_value
        End Get
        Set(value As String)
            m_value = value
        End Set
    End Property

    ''' <summary>
    ''' Opens and disposes its own database context; callers that already hold one use the
    ''' IDbContext overload to share it.
    ''' </summary>
    Public Shared Function Create(connectionString As String, fieldName As String) As EwDataField
        Using db As New Prinevia.QuickORM.ExtDbContext(connectionString)
            Return EwDataField.Create(db, fieldName)
        End Using
    End Function

    Public Shared Function Create(db As Prinevia.QuickORM.IDbContext, fieldName As String) As EwDataField
        ' Maps ewd_Data to FieldName, ewd_Value to Value and ewd_Opmerking to Remarks; a missing
        ' field gives Nothing, not an empty object.
        Dim row As DataRow = DboEwData.GetField(db, fieldName)
        If row Is Nothing Then
            Return Nothing
        Else
            Dim result As New EwDataField
            result.FieldName = row!ewd_Data
            result.Value = row!ewd_Value
            result.Remarks = row!ewd_Opmerking
            Return result
        End If

    End Function

    ''' <summary>
    ''' Only the text "true" in any letter case gives True; "1", "yes", " true" with a space, or an
    ''' unset value all give False.
    ''' </summary>
    Public Function ToBoolean() As Boolean
        If m_value Is Nothing Then
            Return False
        Else
            Return m_value.ToLower.Equals("true")
        End If
    End Function

End Class
