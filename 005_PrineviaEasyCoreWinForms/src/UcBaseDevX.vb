#Region " Imports "

Imports Prinevia.EasyCore.WinForms.Components

#Enable Warning

#End Region

''' <summary>
''' User control on XtraUserControl that, when it loads, attaches Enter, validation and click
''' handlers to its child controls and raises them again as its own events. It sends function-key
''' setup either to FunctionKeysManager or to an assigned UcFunctieToetsen instance, depending on
''' FunctionKeysGlobals.EnableNewFunctionKeys.
''' </summary>
Public Class UcBaseDevX
  Inherits DevExpress.XtraEditors.XtraUserControl
  Implements IHasFunctionKeys
  Implements IReceiveFunctionKeys

#Disable Warning
#Region " Events "

  ''' <summary>
  ''' Raised for a child that matches none of the types AddHandlers knows. A handler sets
  ''' addHandlers to True to have Enter attached, and Validating and Validated where the type
  ''' exposes them.
  ''' </summary>
  Public Event _AddHandlersUnkownControl(ByRef control As Control, ByRef addHandlers As Boolean)
  ''' <summary>
  ''' The flag starts at True in AllowClose, so closing goes ahead unless a handler sets it to
  ''' False.
  ''' </summary>
  Protected Event _AllowClose(ByRef allow As Boolean)
  Public Event _CloseUserControl(ByRef control As UcBaseDevX)
  Public Event _ExternalFkeysChanged(ByRef fkeysControl As UcFunctieToetsen)
  Public Event _FunctietoetsIngedrukt(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByRef control As Control)
  Public Event _KnopIngedrukt(ByVal control As Control)
  Public Event _SetExterneFunctieToetsen(ByRef value As UcFunctieToetsen)
  Public Event _SetFunctietoetsenVoorControl(ByVal control As Control)
  Protected Event _Shown()
  Public Event _ValidatieOK(ByVal control As Control, ByVal e As EventArgs)
  Public Event _ValideerIngaven(ByVal control As Control, ByVal e As System.ComponentModel.CancelEventArgs)

#End Region
  ''' <summary>
  ''' Always True for this class, whatever instance has been assigned.
  ''' </summary>
  Public ReadOnly Property UsingExternalFunctionKeys As Boolean Implements IHasFunctionKeys.UsingExternalFunctionKeys
    Get
      Return True
    End Get
  End Property

  ''' <summary>
  ''' Reads the same field as DisableSetFunctionKeys, so the two always agree.
  ''' </summary>
  Public ReadOnly Property DisableFunctionKeys As Boolean Implements IHasFunctionKeys.DisableFunctionKeys
    Get
      Return m_disableSetFunctionKeys
    End Get
  End Property

#Disable Warning
#Region " Delegates "

  Public Delegate Function CheckFunctietoets_Delegate(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByVal eventAlsOK As Boolean) As Boolean
  Public Delegate Sub DisableFunctietoetsen_Delegate(ByVal VulStandaardTeksten As Boolean)
  Public Delegate Sub SetFunctietoets_Delegate(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByVal tekst As String, ByVal actief As Boolean, ByVal autoHide As Boolean, ByVal control As Control)

  ''' <summary>
  ''' These three fields stay Nothing until InitFunctietoetsen fills them, which is why
  ''' Control_Enter checks _DisableFunctietoetsen before calling it. In the new mode
  ''' _CheckFunctietoets is not assigned.
  ''' </summary>
  Public _SetFunctietoets As SetFunctietoets_Delegate
  Public _CheckFunctietoets As CheckFunctietoets_Delegate
  Public _DisableFunctietoetsen As DisableFunctietoetsen_Delegate

#End Region

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call.
    SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    Me.TabStop = True

  End Sub
#Enable Warning

  ''' <summary>
  ''' Becomes the target of _DisableFunctietoetsen in the new mode. It passes Me so the manager
  ''' knows which control is asking.
  ''' </summary>
  Public Sub _DisableFunctietoetsenV2(vulStandaardTeksten As Boolean)
    'Call parent
    FunctionKeysManager.Instance.DisableFunctietoetsen(Me, vulStandaardTeksten)

  End Sub

  Public Sub _SetFunctietoetsV2(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByVal tekst As String, ByVal actief As Boolean, ByVal autoHide As Boolean, ByVal control As Control)
    'Call parent
    FunctionKeysManager.Instance.SetFunctietoets(Me, functietoets, tekst, actief, autoHide, control)
  End Sub

  ''' <summary>
  ''' In the old mode the UcFunctieToetsen instance's FunctietoetsIngedrukt callback points here.
  ''' Nothing is raised when m_UseEvents is False, which is the case at design time.
  ''' </summary>
  Public Sub HandleFunctietoets(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys,
                                ByVal control As Control)

    If m_UseEvents Then
      RaiseEvent _FunctietoetsIngedrukt(functietoets, control)
    End If

  End Sub

#Disable Warning
#Region " Properties "

  ''' <summary>
  ''' The setter stores the instance and then, unless DisableSetFunctionKeys is set, rebinds the
  ''' delegates (not linked, so key presses are taken over too) and announces the new instance. When
  ''' disabled, only the field changes.
  ''' </summary>
  <ComponentModel.Browsable(False)>
  Public Property UcFunctieToetsen() As UcFunctieToetsen
    Get
      Return m_UcFunctieToetsen
    End Get
    Set(ByVal value As UcFunctieToetsen)
      m_UcFunctieToetsen = value
      If Not DisableSetFunctionKeys Then
        InitFunctietoetsen()
        RaiseEvent _SetExterneFunctieToetsen(value)
      End If
    End Set
  End Property

  <ComponentModel.DefaultValue(GetType(Boolean), "False")>
  <ComponentModel.ParenthesizePropertyName(True)>
  Public Property DisableSetFunctionKeys As Boolean
    Get
      Return m_disableSetFunctionKeys
    End Get
    Set(ByVal value As Boolean)
      m_disableSetFunctionKeys = value
    End Set
  End Property

  <ComponentModel.DefaultValue(GetType(Boolean), "True")>
  <ComponentModel.ParenthesizePropertyName(True)>
  Public Property HighliteSelectedControls As Boolean
    Get
      Return m_highliteSelectedControls
    End Get
    Set(ByVal value As Boolean)
      m_highliteSelectedControls = value
    End Set
  End Property

  'Global FontSize
  <ComponentModel.Browsable(False)>
  <ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
  Public Property FontSize As Single
    Get
      Return ScStandaardTekst.Appearance.Font.Size
    End Get
    Set(ByVal value As Single)

    End Set
  End Property

  'Allow close
  <ComponentModel.Browsable(False)>
  Public ReadOnly Property AllowClose As Boolean
    Get
      ' At design time no event is raised, so the result is always True there.
      Dim ok As Boolean = True
      If m_UseEvents Then
        RaiseEvent _AllowClose(ok)
      End If

      Return ok
    End Get
  End Property

  Public Property Context As EcContext
    Get
      Return m_context
    End Get
    Set(ByVal value As EcContext)
      m_context = value
    End Set
  End Property

#End Region


  ''' <summary>
  ''' In the new mode the delegates point at the V2 wrappers and no UcFunctieToetsen is needed. In
  ''' the old mode, with no instance assigned, the delegates keep their previous values. With linked
  ''' True the instance's FunctietoetsIngedrukt callback is left as it was, so the keys are shared
  ''' without taking over key presses.
  ''' </summary>
  Public Sub InitFunctietoetsen(Optional linked As Boolean = False)
    If FunctionKeysGlobals.EnableNewFunctionKeys Then
      Me._SetFunctietoets = AddressOf _SetFunctietoetsV2
      Me._DisableFunctietoetsen = AddressOf _DisableFunctietoetsenV2
    Else

      If m_UcFunctieToetsen IsNot Nothing Then
        If Not linked Then
          m_UcFunctieToetsen.FunctietoetsIngedrukt = AddressOf HandleFunctietoets
        End If
        Me._SetFunctietoets = AddressOf m_UcFunctieToetsen.SetFunctietoets
        Me._CheckFunctietoets = AddressOf m_UcFunctieToetsen.CheckFunctietoets
        Me._DisableFunctietoetsen = AddressOf m_UcFunctieToetsen.DisableFunctietoetsen
      End If
    End If
  End Sub

  Private Sub SetSpecialSettings(ByRef control As Control)

    ' Runs only at run time and only when HighliteSelectedControls is on, and affects only editors
    ' derived from BaseEdit.
    If Me.DesignMode = False AndAlso m_highliteSelectedControls Then
      'basic standard right settings. 
      'If the control has a custom color setting, you can overrule this default setting.
      If TypeOf (control) Is DevExpress.XtraEditors.BaseEdit Then

        Dim editcontrol As DevExpress.XtraEditors.BaseEdit = CType(control, DevExpress.XtraEditors.BaseEdit)

        ' Comparing with Nothing compares with Color.Empty, so a focused colour already set on the
        ' editor is kept and only unset ones get the light yellow.
        If editcontrol.Properties.AppearanceFocused.BackColor = Nothing Then
          editcontrol.Properties.AppearanceFocused.BackColor = Color.FromArgb(255, 255, 128)
        End If

      End If
    End If
  End Sub

  Private Sub SetStylecontroller(ByRef baseControl As Control, ByRef styleController As DevExpress.XtraEditors.StyleController)
    'This code is obsolete
  End Sub

  Private Sub SetGrowAndShrink(ByRef baseControl As Control)

    Dim dxGroupBox As DevExpress.XtraEditors.GroupControl
    Dim tablePanel As TableLayoutPanel
    Dim control As Control

    ' GetNextControl with forward True steps through this container's controls in tab order,
    ' starting from baseControl, and returns Nothing after the last one, which ends the loop.
    control = baseControl
    Do
      If TypeOf (control) Is DevExpress.XtraEditors.GroupControl Then
        dxGroupBox = CType(control, DevExpress.XtraEditors.GroupControl)
        If dxGroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly Then
        End If
      ElseIf TypeOf (control) Is TableLayoutPanel Then
        tablePanel = CType(control, TableLayoutPanel)
        If tablePanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly Then
        End If
      End If

      'Get next control
      control = GetNextControl(control, True)


    Loop Until control Is Nothing

  End Sub

  ''' <summary>
  ''' Each appearance gets a new Font of the same family and style at the given size. For example,
  ''' with size 10 an 8.25 pt bold font becomes a 10 pt bold font of the same family.
  ''' </summary>
  Public Sub SetGridFontSize(ByVal view As DevExpress.XtraGrid.Views.Base.BaseView, ByVal size As Single)
    For Each appearance As DevExpress.Utils.AppearanceObject In view.Appearance
      appearance.Font = New Font(appearance.Font.FontFamily, size, appearance.Font.Style)

    Next
  End Sub

#Region " General "

  Private Sub UcBaseDevX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Redraw stays suspended while the recursive pass attaches handlers to every child, and is
    ' paired with ResumeRedraw below.
    GlobalFunctions.SuspendRedraw(Me)
    Me.BorderStyle = BorderStyle.None

    SetStylecontroller(Me, ScStandaardTekst)
    ' AddHandler does not check for existing subscriptions, so running this a second time would
    ' attach every handler twice.
    AddHandlers(Me)

    GlobalFunctions.ResumeRedraw(Me)

  End Sub

#End Region


#Region " Handlers "

  Private Sub AddHandlers(ByRef baseControl As Control)
    ' Controls toevoegen vanaf formulier.
    ' - Bekijk de controls van de meegeleverde control
    ' - Voeg de code voor de gewenste control toe

    For Each control As Control In baseControl.Controls

      Dim hasEnterHandlers As Boolean = False
      ' Any type without a public IsEditor property counts as not an editor. Because this test
      ' comes first, an editor wins over the button branches below.
      Dim propInfo As System.Reflection.PropertyInfo = control.GetType().GetProperty("IsEditor")
      If propInfo IsNot Nothing Then
        hasEnterHandlers = CType(propInfo.GetValue(control, Nothing), Boolean)
      End If

      If hasEnterHandlers = True Then
        AddHandler control.Enter, AddressOf Control_Enter
        AddHandler control.Validating, AddressOf Control_Validating
        AddHandler control.Validated, AddressOf Control_Validated
        If TypeOf (control) Is EasyControls.GridControl Then
          Dim gridControl As EasyControls.GridControl
          gridControl = CType(control, EasyControls.GridControl)
          If gridControl.DefaultView IsNot Nothing Then
            If TypeOf (gridControl.DefaultView) Is DevExpress.XtraGrid.Views.Grid.GridView Then

            End If
          End If

        End If

      ElseIf TypeOf (control) Is EasyControls.SimpleButton Then
        AddHandler control.Click, AddressOf Control_Click
      ElseIf TypeOf (control) Is EasyControls.ButtonEdit Then
        ' For ButtonEdit the handler is tied to ButtonClick, so _KnopIngedrukt receives the edit
        ' control as its sender.
        AddHandler CType(control, EasyControls.ButtonEdit).ButtonClick, AddressOf Control_Click

      ElseIf TypeOf (control) Is UcBaseFunctionkeysDevX Then
        Dim fkeys As UcBaseFunctionkeysDevX = CType(control, UcBaseFunctionkeysDevX)
        ' A disabled nested control is cut off from the keys, and this control handles its Enter
        ' instead. Otherwise it shares this control's instance and is subscribed to
        ' _ExternalFkeysChanged.
        If fkeys.DisableFunctionKeys Then
          fkeys.ExterneUcFunctieToetsen = Nothing
          AddHandler control.Enter, AddressOf Control_Enter
        Else
          fkeys.ExterneUcFunctieToetsen = m_UcFunctieToetsen
          AddHandler _ExternalFkeysChanged, AddressOf fkeys.ExternalFkeysChanged
        End If

      ElseIf TypeOf (control) Is UcBaseDevX Then
        Dim baseuserctrl As UcBaseDevX = CType(control, UcBaseDevX)
        If baseuserctrl.DisableFunctionKeys Then
          baseuserctrl.UcFunctieToetsen = Nothing
          AddHandler control.Enter, AddressOf Control_Enter
        Else
          ' Assigning runs the child's setter, which calls the child's InitFunctietoetsen unless
          ' that child has DisableSetFunctionKeys set.
          baseuserctrl.UcFunctieToetsen = m_UcFunctieToetsen
        End If
      Else

        Dim customHandlers As Boolean = False
        ' The flag is passed ByRef so a subscriber can opt in to the standard handlers.
        RaiseEvent _AddHandlersUnkownControl(control, customHandlers)
        If customHandlers Then
          AddHandler control.Enter, AddressOf Control_Enter
          If control.GetType().GetEvent("Validating") IsNot Nothing Then
            AddHandler control.Validating, AddressOf Control_Validating
          End If
          If control.GetType().GetEvent("Validated") IsNot Nothing Then
            AddHandler control.Validated, AddressOf Control_Validated
          End If
        End If

      End If
      ' Applied to every child, including nested user controls themselves.
      SetSpecialSettings(control)

      'Use recursive to scan all child containers
      If control.HasChildren _
      AndAlso
      ' Recursion stops at nested UcBaseDevX and UcBaseFunctionkeysDevX, so their children are not
      ' scanned from here. A nested UcBaseDevX scans its own children when it loads.
      Not TypeOf (control) Is UcBaseDevX _
      AndAlso
      Not TypeOf (control) Is UcBaseFunctionkeysDevX Then
        AddHandlers(control)
      End If
    Next

  End Sub

  Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
    If TypeOf (sender) Is Control Then
      ' Skipped when DisableSetFunctionKeys is set. Otherwise all keys are cleared first (False
      ' means no standard texts), and then listeners are asked to set keys for the base control of
      ' the sender.
      If DisableSetFunctionKeys = False Then

        If _DisableFunctietoetsen IsNot Nothing Then
          _DisableFunctietoetsen(False)
        End If
        RaiseEvent _SetFunctietoetsenVoorControl(GlobalFunctions.GetBaseControl(CType(sender, Control)))
      End If
    End If

  End Sub

  Private Sub Control_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
    If TypeOf (sender) Is Control AndAlso _DisableFunctietoetsen IsNot Nothing Then
      If _DisableFunctietoetsen IsNot Nothing Then
        _DisableFunctietoetsen(False)
      End If
    End If
  End Sub

  Private Sub Control_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
    If TypeOf (sender) Is Control Then
      ' e is passed on unchanged, so a handler can set Cancel and WinForms keeps the focus in that
      ' control.
      RaiseEvent _ValideerIngaven(CType(sender, Control), e)
    End If
  End Sub

  Private Sub Control_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If TypeOf (sender) Is Control Then
      RaiseEvent _ValidatieOK(CType(sender, Control), e)
    End If
  End Sub

  Private Sub Control_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    If TypeOf (sender) Is Control Then
      RaiseEvent _KnopIngedrukt(CType(sender, Control))
    End If
  End Sub

  ''' <summary>
  ''' This method only raises _Shown, and Close only raises _CloseUserControl. Any actual closing
  ''' happens in whoever handles _CloseUserControl.
  ''' </summary>
  Public Sub Shown()
    RaiseEvent _Shown()
  End Sub

  Public Sub Close()
    RaiseEvent _CloseUserControl(Me)
  End Sub
#End Region

#Region " Public Private "

  ''' <summary>
  ''' Nothing is ignored and the current instance is kept. Unlike the property setter, this ignores
  ''' DisableSetFunctionKeys, raises no _SetExterneFunctieToetsen and initialises as linked.
  ''' </summary>
  Public Sub SetLinkedFunctionkeys(ByVal functionKeys As UcFunctieToetsen)
    If functionKeys IsNot Nothing Then
      m_UcFunctieToetsen = functionKeys
      InitFunctietoetsen(True)
    End If
  End Sub

#End Region

#Disable Warning

#Region " Member variablen "

  Private m_context As EcContext
  ''' <summary>
  ''' Evaluated once at construction. When it is False, HandleFunctietoets and AllowClose raise
  ''' nothing.
  ''' </summary>
  Private m_UseEvents As Boolean = Not GlobalFunctions.IsDesignMode()
  Private m_UcFunctieToetsen As UcFunctieToetsen = Nothing
  Private m_disableSetFunctionKeys As Boolean = False 'as default enable setfunctionkeys
  Private m_highliteSelectedControls As Boolean = True

#End Region

#Enable Warning

#Region " IReceiveFunctionkeys "
  Public Function GetFunctionKeysControl() As UcFunctieToetsen Implements IHasFunctionKeys.GetFunctionKeysControl
    Return UcFunctieToetsen
  End Function

  ''' <summary>
  ''' Raises only in the new mode and, unlike HandleFunctietoets, does not check m_UseEvents.
  ''' </summary>
  Public Sub ReceiveFunctionKey(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByRef control As Control) Implements IReceiveFunctionKeys.ReceiveFunctionKey
    If FunctionKeysGlobals.EnableNewFunctionKeys Then
      RaiseEvent _FunctietoetsIngedrukt(functietoets, control)
    End If
  End Sub

#End Region

End Class
