' Connects a form's function-key bar to the controls that have focus, using one of two routes
' chosen in the constructor from FunctionKeysGlobals.EnableNewFunctionKeys. On the new route, set
' and disable calls go to the FunctionKeysManager singleton, with the form as the key, and key
' presses arrive through ReceiveFunctionKey. On the old route, the delegates point straight at the
' UcFunctieToetsen control, and its press callback is HandleFunctietoets. On Load, the tab order
' is walked to hook Enter and Leave. Entering a control raises _SetFunctietoetsenVoorControl so
' subscribers can set its keys, and leaving one disables the keys.
Imports DevExpress.Utils

Public Partial Class FrmBaseFunctionkeysDevX
    Inherits FrmBaseDevX
    Implements Components.IHasFunctionKeys, Components.IReceiveFunctionKeys


#Region "Delegates om Functietoetsen op true or false te zeten"
    Public Delegate Function CheckFunctietoets_Delegate(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, eventAlsOK As Boolean) As Boolean
    Public Delegate Sub DisableFunctietoetsen_Delegate(VulStandaardTeksten As Boolean)
    Public Delegate Sub SetFunctietoets_Delegate(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, tekst As String, actief As Boolean, autoHide As Boolean, control As Control)

    Public Event _FunctietoetsIngedrukt(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, control As Control)
    Public Event _SetFunctietoetsenVoorControl(ByVal control As Control) 'Control
    ''' <summary>
    ''' The form is passed as Me so the manager can tell which form's keys to clear.
    ''' </summary>
    Public Sub _DisableFunctietoetsenV2(vulStandaardTeksten As Boolean)
        Global.Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.DisableFunctietoetsen(Me, vulStandaardTeksten)
    End Sub
    Public Sub _SetFunctietoetsV2(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, tekst As String, actief As Boolean, autoHide As Boolean, control As Control)
        Global.Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.SetFunctietoets(Me, functietoets, tekst, actief, autoHide, control)

    End Sub
    ''' <summary>
    ''' Callers use these fields rather than a route directly, so the code stays the same on both
    ''' routes.
    ''' </summary>
    Public _SetFunctietoets As SetFunctietoets_Delegate
    Public _CheckFunctietoets As CheckFunctietoets_Delegate
    Public _DisableFunctietoetsen As DisableFunctietoetsen_Delegate

    ''' <summary>
    ''' Wordt opgeroepen als er op een Functietoets wordt gedrukt, en zet het event van de Class.
    ''' </summary>
    Public Sub HandleFunctietoets(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, control As Control)
        ' A press is ignored unless focus is inside this form or one of its child controls.
        If ContainsFocus Then
            RaiseEvent _FunctietoetsIngedrukt(functietoets, control)
        End If
    End Sub

#End Region

    Private Sub AddHandlers(ByRef baseControl As Control)
        Dim currentControl As Control = baseControl

        ' The form's own Enter and Leave are hooked once, before the loop starts.
        AddHandler Enter, AddressOf Control_Enter
        AddHandler Leave, AddressOf Control_Leave
        Do

            ' Only focusable editors, grids, buttons and image list boxes get handlers, so
            ' entering a container or label changes no keys.
            If currentControl.CanFocus OrElse currentControl.CanSelect Then
                If TypeOf currentControl Is DevExpress.XtraEditors.BaseEdit OrElse
                    TypeOf currentControl Is EasyControls.GridControl OrElse
                    TypeOf currentControl Is EasyControls.SimpleButton OrElse
                    TypeOf currentControl Is DevExpress.XtraEditors.ImageListBoxControl Then

                    AddHandler currentControl.Enter, AddressOf Control_Enter
                    AddHandler currentControl.Leave, AddressOf Control_Leave

                End If
            End If
            ' This runs for every control visited, focusable or not, starting with the form
            ' itself.
            SetSpecialSettings(currentControl)
            ' GetNextControl with True moves forward through the tab order across nested
            ' containers and returns Nothing after the last control, which ends the loop. Controls
            ' added after Load are never visited.
            currentControl = GetNextControl(currentControl, True)
        Loop While Not currentControl Is Nothing
    End Sub
    Private Sub SetSpecialSettings(ByRef targetControl As Control)
        If GlobalFunctions.IsDesignMode() Then Return
        If TypeOf targetControl Is DevExpress.XtraEditors.BaseEdit Then
            Dim editControl = DirectCast(targetControl, DevExpress.XtraEditors.BaseEdit)
            ' Nothing here compares against Color.Empty, so a focused colour set in the designer
            ' is kept. Any exception from the setter is ignored.
            If editControl.Properties.AppearanceFocused.BackColor = Nothing Then
                Try
                    editControl.Properties.AppearanceFocused.BackColor = Color.FromArgb(255, 255, 128)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    Private Sub Control_Enter(sender As Object, e As EventArgs)
        If TypeOf sender Is Control Then
            ' The event carries the result of GetBaseControl for the entered control, not the
            ' sender itself.
            RaiseEvent _SetFunctietoetsenVoorControl(GlobalFunctions.GetBaseControl(DirectCast(sender, Control)))
        End If
    End Sub
    Private Sub Control_Leave(sender As Object, e As EventArgs)
        If TypeOf sender Is Control Then
            ' False is passed for VulStandaardTeksten.
            _DisableFunctietoetsen(False)
        End If
    End Sub

    Private Sub FrmBaseFunctionkeysDevX_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Redraw is suspended while the tab order is walked and hooked, and resumed afterwards.
        GlobalFunctions.SuspendRedraw(Me)
        Dim baseControl As Control = Me
        AddHandlers(baseControl)
        GlobalFunctions.ResumeRedraw(Me)
    End Sub

    Public Sub New()
        InitializeComponent()
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)

        ' Add any initialization after the InitializeComponent() call.
        If Global.Prinevia.EasyCore.WinForms.Components.FunctionKeysGlobals.EnableNewFunctionKeys Then
            ' _CheckFunctietoets is only assigned on the old route, so on this route it stays
            ' Nothing.
            _SetFunctietoets = AddressOf Me._SetFunctietoetsV2
            _DisableFunctietoetsen = AddressOf Me._DisableFunctietoetsenV2
        Else
            UcFunctieToetsen.FunctietoetsIngedrukt = AddressOf HandleFunctietoets

            'Standaard wordt de delegate van de Control gebruikt om Functietoetsen te zetten.
            _SetFunctietoets = AddressOf UcFunctieToetsen.SetFunctietoets
            _CheckFunctietoets = AddressOf UcFunctieToetsen.CheckFunctietoets
            _DisableFunctietoetsen = AddressOf UcFunctieToetsen.DisableFunctietoetsen
        End If
    End Sub

    Private Sub FrmBaseFunctionkeysDevX_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If TypeOf sender Is Control Then
            ' In Shown the sender is the form, so the form itself becomes the manager's active
            ' control.
            Global.Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.SetActiveControl(Me, CType(sender, Control))
            RaiseEvent _SetFunctietoetsenVoorControl(Me)
        End If
    End Sub

    Private Sub FrmBaseFunctionkeysDevX_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' A Static local keeps its value per instance across calls, so the event is raised only on
        ' the first visibility change outside design mode.
        Static bAlGestart As Boolean = False 'is formulier bekeken?
        If Not bAlGestart AndAlso Not GlobalFunctions.IsDesignMode() Then
            bAlGestart = True 'formulier is dus bekeken
            RaiseEvent _SetFunctietoetsenVoorControl(Me)
        End If
    End Sub

    Public Function GetFunctionKeysControl() As UcFunctieToetsen Implements Components.IHasFunctionKeys.GetFunctionKeysControl
        Return UcFunctieToetsen
    End Function

    Public Sub ReceiveFunctionKey(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByRef control As Control) Implements Components.IReceiveFunctionKeys.ReceiveFunctionKey

        ' On the old route this method does nothing, because presses arrive through
        ' HandleFunctietoets instead. Unlike that method, it does not check ContainsFocus.
        If Global.Prinevia.EasyCore.WinForms.Components.FunctionKeysGlobals.EnableNewFunctionKeys Then
            RaiseEvent _FunctietoetsIngedrukt(functietoets, control)
        End If
    End Sub

    Public ReadOnly Property UsingExternalFunctionKeys As Boolean Implements Components.IHasFunctionKeys.UsingExternalFunctionKeys
        Get
            ' Always False, so the form reports that it does not use external function keys.
            Return False
        End Get
    End Property

    Public ReadOnly Property DisableFunctionKeys As Boolean Implements Components.IHasFunctionKeys.DisableFunctionKeys
        Get
            ' Always False, so the form never reports its function keys as disabled.
            Return False
        End Get
    End Property
End Class
