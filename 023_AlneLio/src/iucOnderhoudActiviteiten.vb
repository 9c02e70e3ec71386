Imports System.Runtime.InteropServices
Imports JalvoVio

''' <summary>
''' The three GUIDs below identify this control to COM hosts; changing any of them means hosts
''' registered with the old values no longer find it.
''' </summary>
<ComClass(iucOnderhoudActiviteiten.ClassId, iucOnderhoudActiviteiten.InterfaceId, iucOnderhoudActiviteiten.EventsId)> _
Public Class iucOnderhoudActiviteiten

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    ''   Control wrapper class for ActiveX Interop
    ''
    ''

#Region "Designer generated code"

    'Interop Form Template:
    'UPGRADE_NOTE: The control can be registered and used within web pages, and includes support for properties. For further information, see 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E9E157F0-EF0C-4016-A39E-71ADFB8866AD"'
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.Runtime.InteropServices.ComRegisterFunction()> _
    Private Shared Sub Register(ByVal t As Type)
        ComRegistration.RegisterControl(t)
    End Sub
    'UPGRADE_NOTE: Unregistration is considered a part of the control contract, and included support for properties. For further information, see 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E9E157F0-EF0C-4016-A39E-71ADFB8866AD"'
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.Runtime.InteropServices.ComUnregisterFunction()> _
    Private Shared Sub Unregister(ByVal t As Type)
        ComRegistration.UnregisterControl(t)
    End Sub

#End Region

#Region "Properties and Events"

    ''''''''''''''
    '   GUIDs
    ''''''''''''''
    Public Const ClassId As String = "40520cdd-160a-41f9-b73f-934f3e9973e2"
    Public Const InterfaceId As String = "9bd1b5d9-25a7-4926-a998-0d1f8a1d1a2b"
    Public Const EventsId As String = "4d6278c2-d50b-495a-874b-1bf5c6f9d706"

    ''''''''''''''''''''''
    '   Event Handlers
    ''''''''''''''''''''''
    Public Shadows Event Click()
    Public Event DblClick()

    ''''''''''''''''''''''
    '   Event Notifiers
    ''''''''''''''''''''''
    Private Sub InteropUserControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Click
        RaiseEvent Click()
    End Sub
    Private Sub InteropUserControl_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DoubleClick
        RaiseEvent DblClick()
    End Sub

    ''''''''''''''
    '   Methods
    ''''''''''''''

    ''''''''''''''''
    '   Properties
    ''''''''''''''''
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
            ' COM hosts pass colours as OLE colour integers, so both colour properties convert to
            ' and from System.Drawing.Color.
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.ForeColor)
        End Get
        Set(ByVal Value As Integer)
            MyBase.ForeColor = ActiveXControlHelpers.GetColorFromOleColor(Value)
        End Set
    End Property

    Public Shadows Property BackgroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.BackColor)
        End Get
        Set(ByVal Value As Integer)
            MyBase.BackColor = ActiveXControlHelpers.GetColorFromOleColor(Value)
        End Set
    End Property

    ''' <summary>
    ''' The getter always returns Nothing; any image set is discarded, and a non-null one also shows
    ''' a message box.
    ''' </summary>
    Public Overrides Property BackgroundImage() As System.Drawing.Image
        Get
            Return Nothing
        End Get
        Set(ByVal Value As System.Drawing.Image)
            If Not Value Is Nothing Then
                MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.", MsgBoxStyle.Information)
            End If
            MyBase.BackgroundImage = Nothing
        End Set
    End Property

    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub

    ''''''''''''''''''''''''
    '   Transfer Focus
    ''''''''''''''''''''''''

    Private Sub UserControl_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LostFocus
        Call ActiveXControlHelpers.HandleFocus(Me)
    End Sub

    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        Call OnCreateControl()

    End Sub

    ' WARNING: If the WndProc method of a user control is overridden, then you must
    ' call the OnEnter and OnLeave methods from that procedure; otherwise, the control will not
    ' support tabbing with respect to your other VB6 controls, nor will firing of
    ' enter and leave events be consistent from VB6 to .NET.
    ' The following code should be customized based on your control.
    <System.Security.Permissions.SecurityPermission( _
        System.Security.Permissions.SecurityAction.LinkDemand, _
        Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' For WM_PARENTNOTIFY a WParam of &H201 or &H204 means a
        ' left or right mouse button went down on a child window.
        If m.Msg = ActiveXControlHelpers.WM_SETFOCUS Then
            Call OnEnter(New EventArgs)
        ElseIf m.Msg = ActiveXControlHelpers.WM_PARENTNOTIFY Then
            If m.WParam.ToInt32 = &H201 OrElse m.WParam.ToInt32 = &H204 Then
                If Not Me.ContainsFocus Then
                    Call OnEnter(New EventArgs)
                Else
                    ' Nothing (already entered the control)
                End If
            End If
            ' Fix to prevent visual editor crashing when interop control placed in a Panel
        ElseIf m.Msg = ActiveXControlHelpers.WM_DESTROY Then
            ' On WM_DESTROY the control disposes itself here unless disposal is already under
            ' way.
            If Me.IsDisposed = False AndAlso Me.Disposing = False Then Call Dispose()
        End If
        ' Every message, handled above or not, still reaches the base procedure.
        MyBase.WndProc(m)
    End Sub

    Private Sub InteropUserControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' Every added child, including the embedded form, reports its focus changes through
        ' ValidationHandler.
        Call ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub

    ''' <summary>
    ''' Acts only once focus has left this control and all its children. If Validating is cancelled,
    ''' focus returns to the active child and Validated is not raised.
    ''' </summary>
    Friend Overloads Sub ValidationHandler(ByVal sender As Object, ByVal e As EventArgs)
        If Me.ContainsFocus = False Then
            OnLeave(e)
            If Me.CausesValidation Then
                Dim args As New System.ComponentModel.CancelEventArgs()
                OnValidating(args)
                If args.Cancel = True AndAlso Not Me.ActiveControl Is Nothing Then
                    Me.ActiveControl.Focus()
                    Return
                End If
                OnValidated(e)
            End If
        End If
    End Sub

#End Region

#Region "User code"

    'Eigen events
    Public Event FormWantsToClose(ByRef AllowClose As Boolean)

    ''' <summary>
    ''' Created once, together with the child form, from the connection values current at that
    ''' moment.
    ''' </summary>
    Private WithEvents g_DC As JalvoVio.JalvoVio
    Private m_ChildFormLoaded As Boolean = False
    Private m_Server As String = Nothing
    Private m_Database As String = Nothing
    Private m_User As String = Nothing
    Private m_Password As String = Nothing
    ''' <summary>
    ''' Not required for loading; 0 is passed to the connection when it was never set.
    ''' </summary>
    Private m_Filiaalnr As Integer = 0
    Private m_frm As frmOnderhoudActiviteiten

    'Connectie-parameters moeten ingesteld zijen voor aanroep tot bv Show()!!!
    Public Property DB_Server() As String
        Get
            Return m_Server
        End Get
        Set(ByVal Value As String)
            m_Server = Value
            ' Only this setter tries to load the form, so set DB_Server after the other connection
            ' values, or call ConnectAndShow afterwards.
            Call LoadChildForm()
        End Set
    End Property
    ''' <summary>
    ''' Setting this, the user, the password or the branch number never loads or reconnects on its
    ''' own; once the form has loaded, later changes have no effect.
    ''' </summary>
    Public Property DB_Database() As String
        Get
            Return m_Database
        End Get
        Set(ByVal Value As String)
            m_Database = Value
        End Set
    End Property
    Public Property DB_User() As String
        Get
            Return m_User
        End Get
        Set(ByVal Value As String)
            m_User = Value
        End Set
    End Property
    Public Property DB_Password() As String
        Get
            Return m_Password
        End Get
        Set(ByVal Value As String)
            m_Password = Value
        End Set
    End Property
    Public Property DB_Filliaalnr() As Integer
        Get
            Return m_Filiaalnr
        End Get
        Set(ByVal Value As Integer)
            m_Filiaalnr = Value
        End Set
    End Property

    ''' <summary>
    ''' Does nothing if a connection value is missing or the form is already loaded.
    ''' </summary>
    Public Sub ConnectAndShow()
        Call LoadChildForm()
    End Sub

    Private m_FormMayClose As Boolean = False
    ''' <summary>
    ''' The host is asked on every close attempt, and the close goes ahead only when it sets
    ''' AllowClose to True.
    ''' </summary>
    Private Sub frmOnderhoud_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        m_FormMayClose = False
        RaiseEvent FormWantsToClose(m_FormMayClose)
        e.Cancel = Not m_FormMayClose
    End Sub

    ''' <summary>
    ''' Values 1 to 12 map to F1 to F12; any other value, or a call before the form has loaded, is
    ''' ignored.
    ''' </summary>
    Public Sub VB6_FKeyPressed(ByVal FKey As Integer)

        If Not m_frm Is Nothing Then
            Select Case FKey
                Case 1
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F1, Nothing)
                Case 2
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F2, Nothing)
                Case 3
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F3, Nothing)
                Case 4
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F4, Nothing)
                Case 5
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F5, Nothing)
                Case 6
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F6, Nothing)
                Case 7
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F7, Nothing)
                Case 8
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F8, Nothing)
                Case 9
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F9, Nothing)
                Case 10
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F10, Nothing)
                Case 11
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F11, Nothing)
                Case 12
                    m_frm.frmOnderhoudActiviteiten_FKeyPressed(A_Controls_Net.A_FkeysControl.at_FKeysEnum.Fkey_F12, Nothing)
            End Select
        End If

    End Sub

    Private Sub LoadChildForm()
        ' Comparing a String with Nothing treats Nothing as empty, so an empty string also counts
        ' as a missing value here.
        If m_ChildFormLoaded = False AndAlso m_Database <> Nothing AndAlso m_Password <> Nothing AndAlso m_Server <> Nothing AndAlso m_User <> Nothing Then
            ' Set first; once True, no later call loads again.
            m_ChildFormLoaded = True
            g_DC = New JalvoVio.JalvoVio(m_Server, m_Database, m_User, m_Password, m_Filiaalnr)
            m_frm = New frmOnderhoudActiviteiten(g_DC)
            AddHandler m_frm.FormClosing, AddressOf frmOnderhoud_FormClosing

            ' A Form must stop being top-level before it can be added to another control's
            ' Controls collection; Windows Forms throws otherwise.
            m_frm.TopLevel = False
            m_frm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            m_frm.AutoScroll = True
            m_frm.Dock = DockStyle.Fill
            ' Adding the form raises ControlAdded, which wires it to ValidationHandler.
            Me.Controls.Add(m_frm)
            m_frm.Show()
        End If
    End Sub

    Private Sub iuc_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

#End Region

End Class
