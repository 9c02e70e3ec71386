Namespace Interop
'''<summary>Proxy for Prinevia.EasyMail.FrmMailClient</summary>
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.autodual)> _
<System.Runtime.InteropServices.ComVisible(true)>  _
<System.Runtime.InteropServices.ComSourceInterfaces(GetType(IFrmMailClientEventSink))>  _
Public Class FrmMailClient
Inherits Global.Microsoft.InteropFormTools.InteropFormProxyBase


    '''<summary>Adds an event to the form.</summary>
    Public Event KlantZoekenHandler As Global.Prinevia.EasyMail.FrmMailClient.KlantZoeken

    '''<summary>Create an instance of the Form to work with.</summary>
     Public Sub New()
        MyBase.New()

        '''<summary>Assign the form to work with.</summary>
        Me.FormInstance = New Global.Prinevia.EasyMail.FrmMailClient()

        '''<remarks>This method registers the form so COM consumers can use GetActiveObject() to connect to the form instead of creating a new instance.</remarks>
        Me.RegisterFormInstance()
    End Sub
    '''<summary>Provides access to the Body property of the Form.</summary>
    Public Overridable Property Body() As String
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).Body
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).Body = value
    End Set
    End Property

    '''<summary>Provides access to the FormTitle property of the Form.</summary>
    Public Overridable Property FormTitle() As String
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).FormTitle
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).FormTitle = value
    End Set
    End Property

    '''<summary>Provides access to the IsBodyHtml property of the Form.</summary>
    Public Overridable Property IsBodyHtml() As Boolean
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).IsBodyHtml
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).IsBodyHtml = value
    End Set
    End Property

    '''<summary>Provides access to the LastError property of the Form.</summary>
    Public Overridable ReadOnly Property LastError() As String
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).LastError
    End Get
    End Property

    '''<summary>Provides access to the MailFrom property of the Form.</summary>
    Public Overridable Property MailFrom() As String
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).MailFrom
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).MailFrom = value
    End Set
    End Property

    '''<summary>Provides access to the MailTo property of the Form.</summary>
    Public Overridable Property MailTo() As String
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).MailTo
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).MailTo = value
    End Set
    End Property

    '''<summary>Provides access to the ResultCode property of the Form.</summary>
    Public Overridable Property ResultCode() As Integer
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).ResultCode
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).ResultCode = value
    End Set
    End Property

    '''<summary>Provides access to the ResultMessage property of the Form.</summary>
    Public Overridable Property ResultMessage() As String
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).ResultMessage
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).ResultMessage = value
    End Set
    End Property

    '''<summary>Provides access to the SmtpDomain property of the Form.</summary>
    Public Overridable Property SmtpDomain() As String
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).SmtpDomain
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).SmtpDomain = value
    End Set
    End Property

    '''<summary>Provides access to the SmtpPassword property of the Form.</summary>
    Public Overridable Property SmtpPassword() As String
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).SmtpPassword
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).SmtpPassword = value
    End Set
    End Property

    '''<summary>Provides access to the SmtpServer property of the Form.</summary>
    Public Overridable Property SmtpServer() As String
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).SmtpServer
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).SmtpServer = value
    End Set
    End Property

    '''<summary>Provides access to the SmtpPort property of the Form.</summary>
    Public Overridable Property SmtpPort() As Integer
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).SmtpPort
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).SmtpPort = value
    End Set
    End Property

    '''<summary>Provides access to the SmtpUsername property of the Form.</summary>
    Public Overridable Property SmtpUsername() As String
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).SmtpUsername
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).SmtpUsername = value
    End Set
    End Property

    '''<summary>Provides access to the Subject property of the Form.</summary>
    Public Overridable Property Subject() As String
    Get
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).Subject
    End Get
    Set
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).Subject = value
    End Set
    End Property


    '''<summary>Hooks custom events defined by this form.</summary>
    Protected Overrides Sub HookCustomEvents()
        AddHandler CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).KlantZoekenHandler, New Global.Prinevia.EasyMail.FrmMailClient.KlantZoeken(AddressOf Me.castFormInstance_KlantZoekenHandler)
    End Sub

    '''<summary>Bubbles Form events to the wrapper.</summary>
    Private Sub castFormInstance_KlantZoekenHandler()
        RaiseEvent KlantZoekenHandler()
    End Sub

    '''<summary>Provides access to the AddAttachmentFromDisk method of the Form.</summary>
     <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Overridable Function AddAttachmentFromDisk(ByVal fileName As String, ByVal fileNameOnDisk As String) As Integer
        Return CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).AddAttachmentFromDisk(fileName, fileNameOnDisk)
    End Function

    '''<summary>Provides access to the AddRecipient method of the Form.</summary>
     <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Overridable Sub AddRecipient(ByVal address As String, ByVal displayName As String)
        CType(Me.FormInstance,Global.Prinevia.EasyMail.FrmMailClient).AddRecipient(address, displayName)
    End Sub

End Class
End Namespace
