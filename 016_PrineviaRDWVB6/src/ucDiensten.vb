' Wraps an inner services control, UcDiensten1, as a COM-registered user control so that a COM
' host can embed it and drive it. The constructor sets process-wide TLS and font defaults before
' the child controls are built. Configuration properties and start calls pass straight through to
' UcDiensten1, with null or untidy string arguments normalized first. UcDiensten1's close and
' odometer events are re-raised as plain events that COM clients can handle. Focus, validation and
' window messages are routed so that activation by the host reaches the inner control.
Imports Prinevia.EasyCore.WinForms
Imports Prinevia.RDW.Winforms
Imports System.Net
Imports System.Runtime.InteropServices

''' <summary>
''' The three constants below supply the COM class, interface and events ids, so changing any of
''' them detaches hosts that registered the old ids.
''' </summary>
<ComClass(ucDiensten.ClassId, ucDiensten.InterfaceId, ucDiensten.EventsId)>
Public Class ucDiensten
    Inherits System.Windows.Forms.UserControl

#Region "Handling van componenten"
    Public Const ClassId As String = "9b4793dd-b644-4ce1-a0d8-7c9f34585f7f"
    Public Const InterfaceId As String = "cb40bbc3-046b-430e-ae46-9dc4da357f42"
    Public Const EventsId As String = "6f258a5a-ce85-4d47-9dc8-e4cec87dcf4e"

    Public Sub New()
        MyBase.New()

        ' ServicePointManager.SecurityProtocol is process-wide, so this assignment affects every
        ' connection the host process opens afterwards. It replaces any protocols set earlier
        ' rather than adding to them.
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        ' AppearanceObject.DefaultFont is shared state, and it is set before InitializeComponent
        ' so that the controls created there use it.
        DevExpress.Utils.AppearanceObject.DefaultFont = New Font("Tahoma", 9.75!)

        InitializeComponent()
        OnCreateControl()
    End Sub

    ''' <summary>
    ''' This runs when the assembly is registered for COM and hands the type to ComRegistration;
    ''' Unregister mirrors it on unregistration.
    ''' </summary>
    <ComRegisterFunction(),
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Private Shared Sub Register(t As Type)
        ComRegistration.RegisterControl(t)
    End Sub

    <ComUnregisterFunction(),
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>
    Private Shared Sub Unregister(t As Type)
        ComRegistration.UnregisterControl(t)
    End Sub

    ''' <summary>
    ''' COM clients receive Click and DblClick without sender or arguments, because the handlers
    ''' below drop both.
    ''' </summary>
    Public Event Click()
    Public Event DblClick()

    Private Sub InteropUserControl_Click(sender As Object, e As System.EventArgs) Handles MyBase.Click
        RaiseEvent Click()
    End Sub

    Private Sub InteropUserControl_DoubleClick(sender As Object, e As System.EventArgs) Handles MyBase.DoubleClick
        RaiseEvent DblClick()
    End Sub

    Public Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal value As Boolean)
            MyBase.Visible = value
        End Set
    End Property

    Public Overloads Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal value As Boolean)
            MyBase.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Colors cross the COM boundary as Integer OLE color values, and the getter and setter convert
    ''' both ways through the helpers.
    ''' </summary>
    Public Property ForegroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.ForeColor)
        End Get
        Set(ByVal value As Integer)
            MyBase.ForeColor = ActiveXControlHelpers.GetColorFromOleColor(value)
        End Set
    End Property

    Public Property BackgroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(MyBase.BackColor)
        End Get
        Set(ByVal value As Integer)
            MyBase.BackColor = ActiveXControlHelpers.GetColorFromOleColor(value)
        End Set
    End Property

    Public Overloads Overrides Property BackgroundImage() As Image

        Get
            'Do not expose the BackgroundImage property at all for the interop'd user 
            'control because it is inconsistent with VB6 design expectations. Instead,  
            'we recommend using a PictureBox for this functionality
            Return Nothing
        End Get

        Set(ByVal value As Image)
            ' The setter always clears the base image. A non-null value only produces an
            ' information message box, and the image is never stored.
            If Not value Is Nothing Then
                MsgBox("Setting the background image of an Interop UserControl is not supported, please use a PictureBox instead.",
                 MsgBoxStyle.Information)
            End If
            MyBase.BackgroundImage = Nothing
        End Set

    End Property

    Overloads Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' Both focus events hand focus to UcDiensten1, so keyboard input goes to the inner control
    ''' instead of the empty wrapper.
    ''' </summary>
    Private Sub UserControl_LostFocus(sender As Object, e As System.EventArgs) Handles MyBase.LostFocus
        UcDiensten1.Focus()
        ActiveXControlHelpers.HandleFocus(UcDiensten1)
    End Sub

    Private Sub ucDiensten_GotFocus(sender As Object, e As System.EventArgs) Handles MyBase.GotFocus
        UcDiensten1.Focus()
        ActiveXControlHelpers.HandleFocus(UcDiensten1)
    End Sub

    'Handles UC Enter events
    'Handles activation and UI activation
    <System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' When the host sends WM_SETFOCUS, Enter is raised and focus moves to the active child, or
        ' to the control itself when no child is active.
        If m.Msg = ActiveXControlHelpers.WM_SETFOCUS Then
            OnEnter(New System.EventArgs)
            If ActiveControl IsNot Nothing Then ActiveControl.Focus() Else Me.Focus()
        ElseIf m.Msg = ActiveXControlHelpers.WM_PARENTNOTIFY _
            AndAlso (m.WParam.ToInt32 = &H201 _
            OrElse m.WParam.ToInt32 = &H204) Then
            ' A left (&H201) or right (&H204) mouse-button-down in a child arrives as
            ' WM_PARENTNOTIFY. Enter is raised only when focus is currently outside this control,
            ' so clicks inside an already focused control do not raise it again.
            If ContainsFocus = False Then
                OnEnter(New System.EventArgs)
                If ActiveControl IsNot Nothing Then ActiveControl.Focus() Else Me.Focus()
            End If
        ElseIf m.Msg = ActiveXControlHelpers.WM_DESTROY AndAlso Not IsDisposed AndAlso Not Disposing Then
            ' On WM_DESTROY the control disposes itself, and the IsDisposed and Disposing checks
            ' keep this from running a second time.
            MyBase.Dispose()
            GC.Collect()
        End If

        ' Every message, handled above or not, still goes to the base WndProc, so default
        ' processing is preserved.
        MyBase.WndProc(m)
    End Sub

    Private Sub InteropUserControl_ControlAdded(sender As Object, e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' Each child added to this control is wired to ValidationHandler through the helper.
        ActiveXControlHelpers.WireUpHandlers(e.Control, AddressOf ValidationHandler)
    End Sub

    ''' <summary>
    ''' Trace: focus leaves for a control outside this one and CausesValidation is True. Leave
    ''' fires, then Validating. If a handler sets Cancel and a child is active, focus returns to
    ''' that child and Validated is skipped. With Cancel set but no active child, Validated still
    ''' fires.
    ''' </summary>
    Friend Sub ValidationHandler(sender As Object, e As System.EventArgs)
        'VB has validation and lost focus on the same event. Also, don't bother validating when in the process of losing focus to a control contained by this user control.
        If Not ContainsFocus Then
            OnLeave(e)
            If (CausesValidation) Then
                Dim args As New System.ComponentModel.CancelEventArgs
                OnValidating(args)
                If args.Cancel = True AndAlso ActiveControl IsNot Nothing Then
                    ActiveControl.Focus()
                    Return
                End If
                OnValidated(e)
            End If
        End If
    End Sub


#End Region



#Region "Ophaal"

    Public Event WantsToClose()
#End Region

    Public Event UpdateKilometerstand(kilometerstand As Integer, kentekenVerkort As String)
    ''' <summary>
    ''' None of the properties below stores anything itself; each reads and writes the matching
    ''' property of UcDiensten1.
    ''' </summary>
    Public Property ConnectionString As String
        Get
            Return UcDiensten1.ConnectionString
        End Get
        Set(value As String)
            UcDiensten1.ConnectionString = value
        End Set
    End Property

    Public Property PathTempFiles As String
        Get
            Return UcDiensten1.PathTempFiles
        End Get
        Set(value As String)
            UcDiensten1.PathTempFiles = value
        End Set
    End Property

    Public Property TestMode As Boolean
        Get
            Return UcDiensten1.TestMode
        End Get
        Set(value As Boolean)
            UcDiensten1.TestMode = value
        End Set
    End Property

    Public Property Steekproef_Huisnummer As String
        Get
            Return UcDiensten1.Steekproef_Huisnummer
        End Get
        Set(value As String)
            UcDiensten1.Steekproef_Huisnummer = value
        End Set
    End Property

    Public Property Steekproef_HuisnummerToevoeging As String
        Get
            Return UcDiensten1.Steekproef_HuisnummerToevoeging
        End Get
        Set(value As String)
            UcDiensten1.Steekproef_HuisnummerToevoeging = value
        End Set
    End Property

    Public Property Steekproef_Postcode As String
        Get
            Return UcDiensten1.Steekproef_Postcode
        End Get
        Set(value As String)
            UcDiensten1.Steekproef_Postcode = value
        End Set
    End Property

    Public Property Steekproef_Straat As String
        Get
            Return UcDiensten1.Steekproef_Straat
        End Get
        Set(value As String)
            UcDiensten1.Steekproef_Straat = value
        End Set
    End Property

    Public Property Steekproef_Woonplaats As String
        Get
            Return UcDiensten1.Steekproef_Woonplaats
        End Get
        Set(value As String)
            UcDiensten1.Steekproef_Woonplaats = value
        End Set
    End Property

    Public Sub Initialize()
        UcDiensten1.Initialize()
    End Sub

    ''' <summary>
    ''' The integer is cast directly to Keys with no range check, so the host must pass .NET key
    ''' codes, for example 112 for F1.
    ''' </summary>
    Public Sub FunctionKeyPressed(keycode As Integer)
        UcDiensten1.FunctionKeyPressed(CType(keycode, Keys))
    End Sub

    ''' <summary>
    ''' Both the control and the dialog result are dropped, so the host only learns that the inner
    ''' control asks to close.
    ''' </summary>
    Private Sub UcDiensten1__CloseWithResult(ByRef control As UcBaseFunctionkeysDevX, dialogResult As DialogResult) Handles UcDiensten1._CloseWithResult
        RaiseEvent WantsToClose()
    End Sub

    Private Sub UcDiensten1_UpdateKilometerstand(kilometerstand As Integer, kentekenVerkort As String) Handles UcDiensten1.UpdateKilometerstand
        RaiseEvent UpdateKilometerstand(kilometerstand, kentekenVerkort)
    End Sub

    'Aanvragen

    Public Sub startAPKMelden(kentekenVerkort As String, chassisnr As String, tellerstand As Integer, kentekencarddocumentnr As String, kentekencarddeel1 As String, kentekencarddeel2 As String)
        ' COM callers may pass null strings, and replacing them with empty strings keeps Trim and
        ' Replace from throwing.
        If kentekenVerkort Is Nothing Then kentekenVerkort = ""
        If chassisnr Is Nothing Then chassisnr = ""
        If kentekencarddocumentnr Is Nothing Then kentekencarddocumentnr = ""
        If kentekencarddeel1 Is Nothing Then kentekencarddeel1 = ""
        If kentekencarddeel2 Is Nothing Then kentekencarddeel2 = ""

        ' The plate loses outer spaces, dashes and inner spaces, so " 12-AB 34 " becomes "12AB34".
        ' The chassis number is only trimmed, and the card fields pass unchanged. The odometer
        ' unit is fixed to OnbekendEenheid because this signature has no unit parameter.
        UcDiensten1.startAPKMelden(kentekenVerkort.Trim().Replace("-", "").Replace(" ", ""), chassisnr.Trim(), tellerstand, RDW_TellerstandEenheid.OnbekendEenheid, kentekencarddocumentnr, kentekencarddeel1, kentekencarddeel2)
    End Sub

    Public Sub startVoertuiggegevens(kentekenVerkort As String, chassisnr As String, kentekencarddocumentnr As String, kentekencarddeel1 As String, kentekencarddeel2 As String)
        If kentekenVerkort Is Nothing Then kentekenVerkort = ""
        If chassisnr Is Nothing Then chassisnr = ""
        If kentekencarddocumentnr Is Nothing Then kentekencarddocumentnr = ""
        If kentekencarddeel1 Is Nothing Then kentekencarddeel1 = ""
        If kentekencarddeel2 Is Nothing Then kentekencarddeel2 = ""

        ' Same normalization as startAPKMelden, without an odometer reading.
        UcDiensten1.startVoertuiggegevens(kentekenVerkort.Trim().Replace("-", "").Replace(" ", ""), chassisnr.Trim(), kentekencarddocumentnr, kentekencarddeel1, kentekencarddeel2)
    End Sub

    Public Sub startOKRTellerstand(kentekenVerkort As String, chassisnr As String, tellerstand As Integer, kentekencarddocumentnr As String, kentekencarddeel1 As String, kentekencarddeel2 As String)
        If kentekenVerkort Is Nothing Then kentekenVerkort = ""
        If chassisnr Is Nothing Then chassisnr = ""
        If kentekencarddocumentnr Is Nothing Then kentekencarddocumentnr = ""
        If kentekencarddeel1 Is Nothing Then kentekencarddeel1 = ""
        If kentekencarddeel2 Is Nothing Then kentekencarddeel2 = ""

        ' Same normalization and fixed OnbekendEenheid unit as startAPKMelden.
        UcDiensten1.startOKRTellerstand(kentekenVerkort.Trim().Replace("-", "").Replace(" ", ""), chassisnr.Trim(), tellerstand, RDW_TellerstandEenheid.OnbekendEenheid, kentekencarddocumentnr, kentekencarddeel1, kentekencarddeel2)
    End Sub

    ''' <summary>
    ''' These two calls take no arguments and pass directly to UcDiensten1.
    ''' </summary>
    Public Sub startAPKFormulieren()
        UcDiensten1.startAPKFormulieren()
    End Sub

    Public Sub startUpdateTechnischecontrolepunten()
        UcDiensten1.startUpdateTechnischecontrolepunten()
    End Sub

End Class
