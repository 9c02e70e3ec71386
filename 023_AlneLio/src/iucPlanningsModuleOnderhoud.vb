Imports System.Windows.Forms
Imports JalvoVio
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports Microsoft.InteropFormTools
Imports A_Controls_Net.A_FkeysControl
<ComClass(iucPlanningsModuleOnderhoud.ClassId, iucPlanningsModuleOnderhoud.InterfaceId, iucPlanningsModuleOnderhoud.EventsId)>
Partial Public Class iucPlanningsModuleOnderhoud
    Inherits System.Windows.Forms.UserControl


    Public Sub New()
        MyBase.New()

        InitializeComponent()
        OnCreateControl()

    End Sub

    ' Implement your ComSourceInterfaces with any 
    ' Public Events you intend to support.

    Public Const ClassId As String = "83dfba2e-184d-4943-9fd9-3836de5f8f2c"
    Public Const InterfaceId As String = "daec4a9d-dcb0-4a88-b858-4425b16627bb"
    Public Const EventsId As String = "925de96a-1c5d-45dc-831a-e85275699a67"

    ' Remove this for controls with no UI.
    <EditorBrowsable(EditorBrowsableState.Never)>
    <ComRegisterFunction()>
    Private Shared Sub Register(ByVal t As Type)
        ComRegistration.RegisterControl(t)
    End Sub

    <EditorBrowsable(EditorBrowsableState.Never)>
    <ComUnregisterFunction()>
    Private Shared Sub Unregister(ByVal t As Type)
        ComRegistration.UnregisterControl(t)
    End Sub

    '
    ' Events passed up from the base UserControl class
    '
    ' Windows Forms doesn't have COM-style events, so we have to remap the Windows Forms
    ' style events to the COM events and thunk the Windows Forms style event args into
    ' plain COM parameters.  Caution must be used that the events exposed by the class
    ' aren't exposed as part of an interface, since COM would then expect the events
    ' to have their interface sink semantics (everything set, no add/remove)
    ' 
    ' If you need to expose events from the Windows Forms base control class that have
    ' the same name as COM style events, you will need to create versions prefixed with base
    ' and create protected event invocations.
    '
    Public Shadows Event Click()
    ''' <summary>
    ''' COM hosts see this as DblClick, so it does not clash with the base DoubleClick event.
    ''' </summary>
    Public Shadows Event DblClick()

    Private Sub InteropUserControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        RaiseEvent Click()
    End Sub

    Private Sub InteropUserControl_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        RaiseEvent DblClick()
    End Sub


    ' Events your control raises should be declared here.
    ' The event delegate and event, like 
    '     Public Event SomeEventName ()
    ' should be declared above with public scope.
    Public Event FormWantsToClose(ByRef AllowClose As Boolean)

    ' Layout properties from the Windows Forms UserControl
    ' base class must be exposed here.

#Region "Windows Forms UserControl Layout Properties"

    Public Shadows Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Visible = Value
        End Set
    End Property

    Public Shadows Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Enabled = Value
        End Set
    End Property


    Public Shadows Property ForegroundColor() As Integer
        Get
            ' COM hosts pass colors as OLE color integers, so both directions convert to and from
            ' Color.
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.ForeColor)
        End Get
        Set(ByVal ForeColor As Integer)
            MyBase.ForeColor = ActiveXControlHelpers.GetColorFromOleColor(ForeColor)
        End Set
    End Property

    Public Shadows Property BackgroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.BackColor)
        End Get
        Set(ByVal ForeColor As Integer)
            MyBase.BackColor = ActiveXControlHelpers.GetColorFromOleColor(ForeColor)
        End Set
    End Property

    Public Overrides Property BackgroundImage() As Image
        Set(value As Image)
            ' The image is always discarded; a non-Nothing value also shows a message box.
            If value IsNot Nothing Then
                MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.", MsgBoxStyle.Information)
            End If
            MyBase.BackgroundImage = Nothing
        End Set
        Get
            ' Always Nothing, matching the setter.
            Return Nothing
        End Get
    End Property

    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub

#End Region

    Private Sub UserControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ActiveXControlHelpers.HandleFocus(Me)
    End Sub

    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = ActiveXControlHelpers.WM_SETFOCUS Then
            ' WM_SETFOCUS
            OnEnter(New EventArgs())
        ElseIf m.Msg = ActiveXControlHelpers.WM_PARENTNOTIFY Then
            ' WM_PARENTNOTIFY
            If m.WParam.ToInt32() = &H201 OrElse m.WParam.ToInt32() = &H204 Then
                ' WM_LBUTTONDOWN || WM_RBUTTONDOWN
                If Not ContainsFocus Then
                    OnEnter(New EventArgs())
                End If
            End If
        ElseIf ActiveXControlHelpers.WM_DESTROY = m.Msg AndAlso Not Me.IsDisposed AndAlso Not Me.Disposing Then

            Dispose()
        End If

        ' The base handler still runs for every message, including the ones handled above.
        MyBase.WndProc(m)

    End Sub

    Private Sub InteropUserControl_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles MyBase.ControlAdded
        ' Every child added, including the embedded screen, gets the validation handler, so focus
        ' leaving any child can raise Leave, Validating and Validated on this control.
        ActiveXControlHelpers.WireUpHandlers(e.Control, New EventHandler(AddressOf ValidationHandler))
    End Sub


    ' This method ensures that validating and validated are raised
    ' when the control gets focus.  Without doing this, the embedded
    ' control would provide those events but the host form wouldn't
    ' know about it.

    Friend Sub ValidationHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not ContainsFocus Then
            ' Just lost focus
            OnLeave(e)

            If CausesValidation Then
                Dim cancel As New CancelEventArgs
                OnValidating(cancel)

                ' If canceled, restore focus and do not propagate 
                ' the validated event.  Otherwise, raise it like normal.
                If cancel.Cancel AndAlso Not ActiveControl Is Nothing Then
                    ActiveControl.Focus()
                Else
                    OnValidated(e)

                End If
            End If
        End If
    End Sub


    Private WithEvents g_DC As JalvoVio.JalvoVio
    Private m_ChildFormLoaded As Boolean = False
    Private m_Server As String = Nothing
    Private m_Database As String = Nothing
    Private m_User As String = Nothing
    Private m_Password As String = Nothing
    Private m_Filiaalnr As Integer = 0
    Public Property DB_Server As String
        Get
            Return m_Server
        End Get
        Set(value As String)
            m_Server = value
        End Set
    End Property
    Public Property DB_Database As String
        Get
            Return m_Database
        End Get
        Set(value As String)
            m_Database = value
        End Set
    End Property
    Public Property DB_User As String
        Get
            Return m_User
        End Get
        Set(value As String)
            m_User = value
        End Set
    End Property
    Public Property DB_Password As String
        Get
            Return m_Password
        End Get
        Set(value As String)
            m_Password = value
        End Set
    End Property
    Public Property DB_Filliaalnr As Integer
        Get
            Return m_Filiaalnr
        End Get
        Set(value As Integer)
            m_Filiaalnr = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing until LoadChildForm has run with complete connection details.
    ''' </summary>
    Dim m_frm As frmOnderhoud
    Private m_FormMayClose As Boolean = False


    Private Sub frmOnderhoud_FormClosing(sender As Object, e As FormClosingEventArgs)
        ' The host is asked on every close attempt, and the close goes ahead only when it sets
        ' AllowClose to True.
        m_FormMayClose = False
        RaiseEvent FormWantsToClose(m_FormMayClose)
        e.Cancel = Not m_FormMayClose
    End Sub

    Public Sub ConnectAndShow()
        LoadChildForm()
    End Sub

    ''' <summary>
    ''' Only 1 to 12 map to F1 to F12; any other value is ignored, as is every key before the screen
    ''' is loaded.
    ''' </summary>
    Public Sub VB6_FKeyPressed(FKey As Integer)
        If Not m_frm Is Nothing Then
            Select Case FKey
                Case 1
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F1, Nothing)
                Case 2
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F2, Nothing)
                Case 3
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F3, Nothing)
                Case 4
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F4, Nothing)
                Case 5
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F5, Nothing)
                Case 6
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F6, Nothing)
                Case 7
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F7, Nothing)
                Case 8
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F8, Nothing)
                Case 9
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F9, Nothing)
                Case 10
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F10, Nothing)
                Case 11
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F11, Nothing)
                Case 12
                    m_frm.frmOnderhoud_FKeyPressed(at_FKeysEnum.F12, Nothing)
            End Select
        End If
    End Sub

    Private Sub LoadChildForm()
        ' Loads the screen only once. All four connection strings must be set first, and in Visual
        ' Basic an empty string equals Nothing, so an empty value counts as unset. The branch
        ' number may stay 0. If anything is missing the call does nothing, and ConnectAndShow can
        ' be called again after the host sets the values.
        If Not m_ChildFormLoaded AndAlso m_Database <> Nothing AndAlso m_Password <> Nothing AndAlso m_Server <> Nothing AndAlso m_User <> Nothing Then
            m_ChildFormLoaded = True
            g_DC = New JalvoVio.JalvoVio(m_Server, m_Database, m_User, m_Password, m_Filiaalnr)
            m_frm = New frmOnderhoud(g_DC)
            AddHandler m_frm.FormClosing, AddressOf frmOnderhoud_FormClosing
            'setup form to be sCalable inside the control.
            m_frm.TopLevel = False
            m_frm.FormBorderStyle = FormBorderStyle.None
            m_frm.AutoScroll = True
            m_frm.Dock = DockStyle.Fill
            'set size requirements.
            Me.Controls.Add(m_frm)
            ' A non-top-level form stays hidden until Show is called, even after being added to
            ' Controls.
            m_frm.Show()
        End If
    End Sub

    Private Sub iucPlanningsModuleOnderhoud_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
