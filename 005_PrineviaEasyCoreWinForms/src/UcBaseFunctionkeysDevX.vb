' A DevExpress-based base user control that hooks focus, validation, click and grid-navigation
' handlers onto its child controls and turns them into events for the hosting code. Function keys
' reach it in one of three ways: through its own UcFunctieToetsen, through an external one handed
' down by a parent, or through FunctionKeysManager when FunctionKeysGlobals.EnableNewFunctionKeys
' is on. OnLoad walks the control tree once through AddHandlers, which also passes nested base
' controls the function-key control they should share. Control_Enter and the grid handlers record
' the last active editor, and OnGotFocus, OnVisibleChanged and leaving label mode use
' SetActiveInputControl to put focus back on it. Close sets m_isClosing while its close events
' run, which silences validation and further close requests, and then notifies the parent module.
Imports System.ComponentModel
Imports Prinevia.Common.Diagnostics
Imports System.Reflection
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Prinevia.EasyCore.WinForms.Components
Public Class UcBaseFunctionkeysDevX
  Implements UcLabelModeInterface
  Implements IHasFunctionKeys
  Implements IReceiveFunctionKeys

  ''' <summary>
  ''' These delegate types back the three public delegate fields below. SetFKeyHandlers binds those
  ''' fields either to the UcFunctieToetsen methods or to the V2 wrappers, so callers invoke them
  ''' without knowing which target is active.
  ''' </summary>
  Public Delegate Function CheckFunctietoets_Delegate(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, eventAlsOK As Boolean) As Boolean
  Public Delegate Sub DisableFunctietoetsen_Delegate(VulStandaardTeksten As Boolean)
  Public Delegate Sub SetFunctietoets_Delegate(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, tekst As String, actief As Boolean, autoHide As Boolean, control As Control)
  ''' <summary>
  ''' These are public fields. In new function-key mode SetFKeyHandlers fills them only while they
  ''' are Nothing, so an earlier assignment stays in place, and _CheckFunctietoets is not bound at
  ''' all in that mode.
  ''' </summary>
  Public _SetFunctietoets As SetFunctietoets_Delegate
  Public _CheckFunctietoets As CheckFunctietoets_Delegate
  Public _DisableFunctietoetsen As DisableFunctietoetsen_Delegate

  ''' <summary>
  ''' When True, the ExterneUcFunctieToetsen and GebruikExternFKeyControl setters ignore writes,
  ''' SetFKeyHandlers binds nothing, and HandleFunctietoets raises nothing.
  ''' </summary>
  Private m_disableFunctionKeys As Boolean = False
  Private m_externeUcFunctieToetsen As UcFunctieToetsen = Nothing
  Private m_gebruikExternFKeyControl As Boolean = False
  ''' <summary>
  ''' True only inside Close's Try block. It makes AllowClose, NeedsToClose, the validation handlers
  ''' and a re-entrant Close do nothing while close handlers run.
  ''' </summary>
  Private m_isClosing As Boolean = False
  Private m_labelMode As Boolean = False
  ''' <summary>
  ''' Written by Control_Enter and the grid handlers, read by SetActiveInputControl and
  ''' ValidateLastActiveEditor, and cleared by Close.
  ''' </summary>
  Private m_lastActiveEditor As Control
  Private m_parentModule As UcEventInterface
  ''' <summary>
  ''' Evaluated once when the instance is created. In design mode it stays False, which suppresses
  ''' most events raised by this class.
  ''' </summary>
  Private m_UseEvents As Boolean = Not GlobalFunctions.IsDesignMode

  Public Event _FunctietoetsIngedrukt(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByRef control As Control)
  Public Event _SetFunctietoetsenVoorControl(control As Control)
  Public Event _ValideerIngaven(ByVal control As Control, ByVal e As CancelEventArgs)
  Public Event _ValidatieOK(ByVal control As Control, ByVal e As EventArgs)
  Public Event _KnopIngedrukt(control As Control)
  Public Event _CloseUserControl(ByRef control As UcBaseFunctionkeysDevX)
  Public Event _CloseWithResult(ByRef control As UcBaseFunctionkeysDevX, dialogResult As DialogResult)
  Public Event _AddHandlersUnkownControl(ByRef control As Control, ByRef addHandlers As Boolean)
  Public Event _RequestExternalFkeyControl(ByRef control As Control, ByRef fkeysControl As UcFunctieToetsen)
  Public Event _ExternalFkeysChanged(ByRef fkeysControl As UcFunctieToetsen)
  Public Event _WantsFocus(ByRef control As UcBaseFunctionkeysDevX)
  Protected Event _AllowHide(control As Control, e As CancelEventArgs)
  Protected Event _AllowClose(ByRef allow As Boolean)
  Protected Event _NeedsToClose(ByRef allow As Boolean)
  Protected Event _Shown()
  Protected Event _LabelMode(enabled As Boolean)
  Protected Event _LabelModeChanged(sender As Object, e As EventArgs)
  Public Event _StartNieuweModule(sender As Object, e As UcModuleStartEventArgs)

  Private ReadOnly Property IsShown() As Boolean
    Get
      ' Having a parent form is the only test; AllowClose, NeedsToClose, Close and the validation
      ' handlers use it as a precondition.
      Return Me.ParentForm IsNot Nothing
    End Get
  End Property

  Public ReadOnly Property ParentModule() As UcEventInterface
    Get
      Return m_parentModule
    End Get
  End Property

  Public Function AllowClose() As Boolean
    ' Defaults to True, and _AllowClose handlers veto by setting the ByRef flag to False. While
    ' closing, when not on a form, or in design mode, it returns True without asking anyone.
    Dim allow As Boolean = True
    If m_isClosing = False AndAlso IsShown AndAlso m_UseEvents Then
      RaiseEvent _AllowClose(allow)
    End If
    Return allow
  End Function

  <ParenthesizePropertyName(True)> _
  Public Property Caption() As String = Name
  <ParenthesizePropertyName(True)> _
  Public Property CaptionImage() As Bitmap
  <ParenthesizePropertyName(True)> _
  Public Property CaptionImageLarge() As Bitmap
  <Browsable(False)> _
  Public Property DialogResult() As DialogResult = System.Windows.Forms.DialogResult.Cancel


  ''' <summary>
  ''' Allows access to the parents UcFunctieToetsen control. Is disabled if GebruikExternFKeyControl = True. Use the GebruikExternFKeyControl property to turn on.
  ''' </summary>
  <ParenthesizePropertyName(True)> _
  <Browsable(False)> _
  Public Property ExterneUcFunctieToetsen() As UcFunctieToetsen
    Get
      Return m_externeUcFunctieToetsen
    End Get
    Set(value As UcFunctieToetsen)
      ' While function keys are disabled, the whole assignment is ignored.
      If Not m_disableFunctionKeys Then
        If value IsNot Nothing Then
          ' if we set this value we need to start using it
          GebruikExternFKeyControl = True
          ' Assigning the same instance again does nothing. This stops _ExternalFkeysChanged from
          ' bouncing back and forth between a parent and the nested controls subscribed to it.
          If Not (m_externeUcFunctieToetsen Is value) Then
            m_externeUcFunctieToetsen = value
            If m_UseEvents Then
              ' Raised before the rebinding so that nested controls subscribed in AddHandlers pick
              ' up the new instance through ExternalFkeysChanged.
              RaiseEvent _ExternalFkeysChanged(value)
            End If
            Me.SetFKeyHandlers()
          End If
        Else
          ' if we set this to nothing we need to disable the use of the external control
          GebruikExternFKeyControl = False
          m_externeUcFunctieToetsen = Nothing
          Me.SetFKeyHandlers()
        End If
      End If
    End Set
  End Property

  <DefaultValue(GetType(Boolean), "false")>
  <ParenthesizePropertyName(True)>
  Public Property FunctietoetsenUitschakelen() As Boolean
    Get
      Return m_disableFunctionKeys
    End Get
    Set(value As Boolean)
      m_disableFunctionKeys = value
      ' This setter has no guard and only toggles visibility; delegates already bound by
      ' SetFKeyHandlers keep their targets.
      UcFunctieToetsen.Visible = Not m_disableFunctionKeys
    End Set
  End Property

  ''' <summary>
  ''' If set to True the parent of this control must set the external functionkeys property by handling the RequestExternalFkeyControl event.
  ''' </summary>
  <ParenthesizePropertyName(True)> _
  <DefaultValue(GetType(Boolean), "False")> _
  Public Property GebruikExternFKeyControl() As Boolean
    Get
      Return m_gebruikExternFKeyControl
    End Get
    Set(value As Boolean)
      If Not m_disableFunctionKeys Then
        m_gebruikExternFKeyControl = value
        UcFunctieToetsen.Visible = Not value
        UcFunctieToetsen.Enabled = Not value

        ' In the designer the control's height shrinks or grows by the bar's height so the
        ' remaining content area stays the same. For example, a height of 400 with a 40-pixel bar
        ' becomes 360 when the bar is hidden.
        If DesignMode Then
          If value Then
            Size = New System.Drawing.Size(Size.Width, Size.Height - UcFunctieToetsen.Height)
          Else
            Size = New System.Drawing.Size(Size.Width, Size.Height + UcFunctieToetsen.Height)
          End If
        End If
      End If
    End Set
  End Property

  <DefaultValue(GetType(Boolean), "True")>
  <ParenthesizePropertyName(True)>
  Public Property HighliteSelectedControls() As Boolean = True

  Public ReadOnly Property IsClosing() As Boolean
    Get
      Return m_isClosing
    End Get
  End Property

  ''' <summary>
  ''' True if Labelmode is active.. 
  ''' </summary>
  <Browsable(False)> _
   <ParenthesizePropertyName(True)> _
   <DefaultValue(GetType(Boolean), "false")> _
  Public Property LabelMode() As Boolean Implements UcLabelModeInterface.LabelMode
    Get
      Return m_labelMode
    End Get
    Set(value As Boolean)
      ' The change is computed before the field is overwritten. _LabelMode fires on every
      ' assignment, while _LabelModeChanged and the refocus happen only on a real change.
      Dim changedValue As Boolean = Not m_labelMode = value
      m_labelMode = value
      RaiseEvent _LabelMode(m_labelMode)
      If changedValue Then
        RaiseEvent _LabelModeChanged(Me, EventArgs.Empty)

        If m_labelMode = False Then
          ' When label mode ends, focus goes back to the remembered editor.
          SetActiveInputControl()
        End If
      End If
    End Set
  End Property

  Public ReadOnly Property LastActiveEditor() As Control
    Get
      Return m_lastActiveEditor
    End Get
  End Property

  ''' <summary>
  ''' A new Guid is made for each instance and never changes afterwards.
  ''' </summary>
  Public ReadOnly Property UniqueID() As Guid = Guid.NewGuid

  Public Sub New()
    DebugWriter.Instance.WriteLine("{0} New()", Me.ToString)
    InitializeComponent()
    ' SetFKeyHandlers runs after InitializeComponent because it may bind to the designer-created
    ' UcFunctieToetsen. No external control exists yet at this point, so in old mode the delegates
    ' point at the control's own bar.
    SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    TabStop = True

    Me.SetFKeyHandlers()
  End Sub

  ''' <summary>
  ''' This handler is attached to SimpleButton.Click and ButtonEdit.ButtonClick in AddHandlers, and
  ''' it forwards the sender as _KnopIngedrukt.
  ''' </summary>
  Private Sub Control_Click(sender As Object, e As EventArgs)
    If TypeOf sender Is Control AndAlso m_UseEvents Then
      RaiseEvent _KnopIngedrukt(CType(sender, Control))
    End If
  End Sub

  Protected Sub Control_Enter(sender As Object, e As EventArgs)
    If sender IsNot Nothing AndAlso TypeOf sender Is Control Then
      Dim ctr As Control = CType(sender, Control)
      Trace.WriteLine(String.Format("Control_Enter on {0}: {1} ({2})", Name, ctr.Name, ctr.GetType().Name))
      ' Hidden, disabled and excluded container controls are never recorded.
      ' GlobalProperties.BlockSetLastEditor freezes the recorded editor, except when none has been
      ' recorded yet.
      If ctr.Visible AndAlso ctr.Enabled AndAlso Not GlobalFunctions.IsExcludedContainerControl(ctr) Then
        If Not GlobalProperties.BlockSetLastEditor OrElse m_lastActiveEditor Is Nothing Then
          ' - LastActiveEditor nu op DevExpress control, niet het onderliggende "windows" control
          If ctr.Parent IsNot Nothing AndAlso TypeOf ctr.Parent Is BaseEdit Then
            m_lastActiveEditor = ctr.Parent
          Else
            m_lastActiveEditor = ctr
          End If
          Trace.WriteLine(String.Format("LastActiveEditor for {0} set to: {1} ({2})", Name, ctr.Name, ctr.GetType().Name))
        End If
      End If
    End If
  End Sub


  Public Sub RaiseSetFunctietoetsenVoorControl(control As Control)
    If m_UseEvents Then
      ' The control is first normalised with GetBaseControl, so handlers receive the same control
      ' regardless of which inner part was passed.
      RaiseEvent _SetFunctietoetsenVoorControl(GlobalFunctions.GetBaseControl(control))
    End If
  End Sub

  Protected Sub Control_GotFocus(sender As Object, e As EventArgs)
    If sender IsNot Nothing Then
      Dim control As Control = CType(sender, Control)
      Trace.WriteLine(String.Format("Control_GotFocus on {0}: {1} ({2})", Name, control.Name, control.GetType().Name))
      If TypeOf sender Is Control AndAlso control.Visible AndAlso control.Enabled Then
        If TypeOf sender Is UcBaseFunctionkeysDevX Then
          ' When focus is given to a BaseFunctionkeysDevX, the focus must be set on the last active editor
          SetActiveInputControl()
          Exit Sub
        Else
          ' For any other child, FunctionKeysManager is told which control is now active under
          ' this user control.
          FunctionKeysManager.Instance.SetActiveControl(Me, control)
        End If
      End If
    End If
  End Sub

  Protected Sub Control_Validated(sender As Object, e As EventArgs)
    ' Validation events are forwarded only while the control is on a form and not closing, so
    ' closing does not trigger host validation.
    If TypeOf sender Is Control AndAlso m_UseEvents And m_isClosing = False AndAlso IsShown Then
      RaiseEvent _ValidatieOK(CType(sender, Control), e)
    End If
  End Sub

  Protected Sub Control_Validating(sender As Object, e As CancelEventArgs)
    If TypeOf sender Is Control AndAlso
       m_UseEvents And
       m_isClosing = False AndAlso IsShown Then
      ' The same CancelEventArgs is passed on, so a handler that sets Cancel keeps focus in the
      ' editor, as in standard WinForms validation.
      RaiseEvent _ValideerIngaven(CType(sender, Control), e)
    End If
  End Sub


  Friend Sub ExternalFkeysChanged(ByRef fkeysControl As UcFunctieToetsen)
    ' A parent that clears its external control does not clear this one, because Nothing is
    ' ignored here.
    If Not fkeysControl Is Nothing Then
      ExterneUcFunctieToetsen = fkeysControl
    End If
  End Sub

  ''' <summary>
  ''' This handler and the next two do the same work. They react only while the grid itself has
  ''' focus, so programmatic row or selection changes do not take over the editor record. The grid
  ''' is recorded as the last editor, the keys are reset by passing False, and the host is then
  ''' asked to set keys for the grid.
  ''' </summary>
  Private Sub GridView_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
    Dim grid As DevExpress.XtraGrid.GridControl = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl
    If grid.Visible AndAlso grid.Enabled AndAlso grid.IsFocused Then
      m_lastActiveEditor = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl
      If m_UseEvents AndAlso grid.IsFocused Then
        If _DisableFunctietoetsen IsNot Nothing Then
          _DisableFunctietoetsen(False)
        End If
        RaiseEvent _SetFunctietoetsenVoorControl(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl)
      End If
    End If
  End Sub

  Private Sub GridView_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
    Dim grid As DevExpress.XtraGrid.GridControl = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl
    If grid.Enabled AndAlso grid.Visible AndAlso grid.IsFocused Then
      m_lastActiveEditor = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl
      If m_UseEvents AndAlso grid.IsFocused Then
        If _DisableFunctietoetsen IsNot Nothing Then
          _DisableFunctietoetsen(False)
        End If
        RaiseEvent _SetFunctietoetsenVoorControl(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl)
      End If
    End If
  End Sub

  Private Sub GridView_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs)
    Dim grid As DevExpress.XtraGrid.GridControl = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl
    If grid.Enabled AndAlso grid.Visible AndAlso grid.IsFocused Then
      m_lastActiveEditor = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl
      If m_UseEvents AndAlso grid.IsFocused Then
        If _DisableFunctietoetsen IsNot Nothing Then
          _DisableFunctietoetsen(False)
        End If
        RaiseEvent _SetFunctietoetsenVoorControl(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl)
      End If
    End If
  End Sub


  ''' <summary>
  ''' This handles this control's own _CloseUserControl event: it notifies the parent module with
  ''' UserClosing and then drops the reference to it.
  ''' </summary>
  Private Sub UcBaseFunctionkeysDevX__CloseUserControl(ByRef control As UcBaseFunctionkeysDevX) Handles Me._CloseUserControl
    If Not GlobalFunctions.IsDesignMode Then
      Me.NotifyParentClosed(CloseReason.UserClosing)
    End If
  End Sub

  Protected Overrides Sub OnEnter(e As System.EventArgs)
    If Not GlobalFunctions.IsDesignMode Then
      ' The manager is told about every Enter. In external mode the delegates are rebound and the
      ' keys are re-raised for the active control, because a shared bar may still show another
      ' control's keys.
      FunctionKeysManager.Instance.SetActiveControl(Me, Me)
      If m_UseEvents And GebruikExternFKeyControl Then
        Me.SetFKeyHandlers()
        _DisableFunctietoetsen(False)
        If ActiveControl IsNot Nothing Then
          RaiseEvent _SetFunctietoetsenVoorControl(GlobalFunctions.GetBaseControl(ActiveControl))
        Else
          RaiseEvent _SetFunctietoetsenVoorControl(Nothing)
        End If
      End If
      ' In design mode base OnEnter is skipped, so the Enter event is not raised there.
      MyBase.OnEnter(e)
    End If
  End Sub

  Protected Overrides Sub OnGotFocus(e As System.EventArgs)
    If Not GlobalFunctions.IsDesignMode Then
      ' The user control itself can take focus because TabStop is True. When it does, focus is
      ' passed on to an input control.
      FunctionKeysManager.Instance.ReceivedFocus(Me)
      SetActiveInputControl()
      MyBase.OnGotFocus(e)
    End If
  End Sub

  ''' <summary>
  ''' Finds the deepest control who has focus. The given ctr is the starting point. Should be Me (the UC).
  ''' </summary>
  ''' <param name="ctr"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function FindFocussedControl(ctr As Control) As Control
    ' Watch out loop: it is first set and only looped if ctr casts successfully as ContainerControl to give ctr a decent, non-Nothing, starting value
    Dim container = TryCast(ctr, ContainerControl)
    While container IsNot Nothing
      ctr = container.ActiveControl
      container = TryCast(ctr, ContainerControl)
    End While

    Return ctr
  End Function

  Protected Overrides Sub OnLoad(e As System.EventArgs)
    DebugWriter.Instance.WriteLine("{0} UcBaseFunctionkeysDevX_Load", Me.ToString)
    ' Redraw stays suspended while padding is changed and every child is wired.
    GlobalFunctions.SuspendRedraw(Me)
    Me.FixPanelSizes()
    DebugWriter.Instance.WriteLine("UcBaseFunctionkeysDevX.AddHandlers - Begin: {0}", Name)
    If Not GlobalFunctions.IsDesignMode Then
      ' Wiring happens at load time, after designer code has created the child controls. Controls
      ' added later need UpdateHandlers.
      AddHandlers(Me)
    End If
    DebugWriter.Instance.WriteLine("UcBaseFunctionkeysDevX.AddHandlers - End: {0}", Name)
    GlobalFunctions.ResumeRedraw(Me)
    DebugWriter.Instance.WriteLine("{0} UcBaseFunctionkeysDevX_Load done", Me.ToString)
    MyBase.OnLoad(e)
  End Sub

  Protected Overrides Sub OnParentChanged(e As EventArgs)
    If Not GlobalFunctions.IsDesignMode Then
      MyBase.OnParentChanged(e)
    End If
  End Sub

  Protected Overrides Sub OnVisibleChanged(e As System.EventArgs)
    If Not GlobalFunctions.IsDesignMode Then
      ' When the control becomes visible and enabled, focus is restored to an input control.
      If Me.Visible AndAlso Me.Enabled Then
        SetActiveInputControl()
      End If
      MyBase.OnVisibleChanged(e)
    End If
  End Sub

  ''' <summary>
  ''' Handles the _DisableFunctietoetsen delegate by passing the call to the <see cref="FunctionKeysManager"></see>.
  ''' </summary>
  ''' <param name="VulStandaardTeksten"></param>
  ''' <remarks></remarks>
  Public Sub _DisableFunctietoetsenV2(vulStandaardTeksten As Boolean)
    ' This is the new-mode target of _DisableFunctietoetsen, bound in SetFKeyHandlers.
    FunctionKeysManager.Instance.DisableFunctietoetsen(Me, vulStandaardTeksten)
  End Sub

  ''' <summary>
  ''' Handles the _SetFunctietoets delegate by passing the call to the <see cref="FunctionKeysManager"></see>.
  ''' </summary>
  ''' <param name="functietoets">The function button to set</param>
  ''' <param name="tekst">The text to be displayed with the function button</param>
  ''' <param name="actief">Is this function button enabled?</param>
  ''' <param name="autoHide">Should this function button be automatically hidden on click?</param>
  ''' <param name="control">The active control for which handlers can be installed, so when the function button is called through the shortcut the handler can directly be called, without first setting the focus to the control.</param>
  Public Sub _SetFunctietoetsV2(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, tekst As String, actief As Boolean, autoHide As Boolean, control As Control)
    ' This is the new-mode target of _SetFunctietoets. This instance is passed along so the
    ' manager can tell which user control owns the keys.
    FunctionKeysManager.Instance.SetFunctietoets(Me, functietoets, tekst, actief, autoHide, control)
  End Sub

  ''' <summary>
  ''' This method walks the child tree recursively. Each subscription is removed before it is added,
  ''' so calling it again (from OnLoad and then UpdateHandlers) leaves exactly one handler per
  ''' event.
  ''' </summary>
  Private Sub AddHandlers(ByRef baseControl As Control)
    If Not GlobalFunctions.IsDesignMode Then
      For Each control As Control In baseControl.Controls
        RemoveHandler control.Enter, AddressOf Control_Enter
        AddHandler control.Enter, AddressOf Control_Enter

        'Early detection of an editor control
        Dim isEditor As Boolean = TypeOf control Is BaseEdit
        If Not isEditor Then
          Dim p As PropertyInfo = control.GetType.GetProperty("IsEditor")
          If p IsNot Nothing Then
            isEditor = CBool(p.GetValue(control, Nothing))
          End If
        End If

        ' TextBoxMaskBox gets no GotFocus handler; its Enter is still wired and mapped to its
        ' parent editor in Control_Enter.
        If Not TypeOf control Is TextBoxMaskBox Then
          RemoveHandler control.GotFocus, AddressOf Control_GotFocus
          AddHandler control.GotFocus, AddressOf Control_GotFocus
        End If

        If isEditor Then
          RemoveHandler control.Validating, AddressOf Control_Validating
          AddHandler control.Validating, AddressOf Control_Validating
          RemoveHandler control.Validated, AddressOf Control_Validated
          AddHandler control.Validated, AddressOf Control_Validated

          If TypeOf control Is EasyControls.GridControl Then
            Dim gc As EasyControls.GridControl = CType(control, EasyControls.GridControl)
            ' Only the grid's default view is hooked, and only when it is a GridView.
            If gc.DefaultView IsNot Nothing AndAlso TypeOf gc.DefaultView Is GridView Then
              Dim View As GridView = CType(gc.DefaultView, GridView)
              RemoveHandler View.FocusedColumnChanged, AddressOf GridView_FocusedColumnChanged
              AddHandler View.FocusedColumnChanged, AddressOf GridView_FocusedColumnChanged

              RemoveHandler View.FocusedRowChanged, AddressOf GridView_FocusedRowChanged
              AddHandler View.FocusedRowChanged, AddressOf GridView_FocusedRowChanged

              RemoveHandler View.SelectionChanged, AddressOf GridView_SelectionChanged
              AddHandler View.SelectionChanged, AddressOf GridView_SelectionChanged
            End If
          End If

        Else
          If TypeOf control Is EasyControls.SimpleButton Then
            RemoveHandler control.Click, AddressOf Control_Click
            AddHandler control.Click, AddressOf Control_Click
          ElseIf TypeOf control Is EasyControls.ButtonEdit Then
            RemoveHandler CType(control, EasyControls.ButtonEdit).ButtonClick, AddressOf Control_Click
            AddHandler CType(control, EasyControls.ButtonEdit).ButtonClick, AddressOf Control_Click
          ElseIf TypeOf control Is UcBaseFunctionkeysDevX Then
            Dim subuc As UcBaseFunctionkeysDevX = CType(control, UcBaseFunctionkeysDevX)
            If subuc.DisableFunctionKeys Then
              subuc.ExterneUcFunctieToetsen = Nothing
            Else
              subuc.ExterneUcFunctieToetsen = Me.GetFunctionKeys
              RemoveHandler Me._ExternalFkeysChanged, AddressOf subuc.ExternalFkeysChanged
              AddHandler Me._ExternalFkeysChanged, AddressOf subuc.ExternalFkeysChanged
            End If
          ElseIf TypeOf control Is UcBaseDevX Then
            Dim subuc As UcBaseDevX = CType(control, UcBaseDevX)
            If subuc.DisableFunctionKeys Then
              subuc.UcFunctieToetsen = Nothing
            Else
              subuc.UcFunctieToetsen = Me.GetFunctionKeys
            End If
          Else
            ' For unknown controls the host decides through the ByRef flag, which starts False.
            ' Only if a handler sets it to True are validation handlers added, and only for the
            ' events the type actually declares.
            Dim addHandlers As Boolean = False
            RaiseEvent _AddHandlersUnkownControl(control, addHandlers)
            If addHandlers Then
              If control.GetType.GetEvent("Validating") IsNot Nothing Then
                RemoveHandler control.Validating, AddressOf Control_Validating
                AddHandler control.Validating, AddressOf Control_Validating
              End If
              If control.GetType.GetEvent("Validated") IsNot Nothing Then
                RemoveHandler control.Validated, AddressOf Control_Validated
                AddHandler control.Validated, AddressOf Control_Validated
              End If
            End If
          End If
        End If

        ' Every visited control gets the focus highlight check, whether or not it has children.
        SetSpecialSettings(control)
        ' Recursion stops at nested base user controls; their children are not walked from here.
        If control.HasChildren AndAlso Not TypeOf control Is UcBaseDevX AndAlso Not TypeOf control Is UcBaseFunctionkeysDevX Then
          AddHandlers(control)
        Else
          If TypeOf control Is UcBaseDevX Then
            Dim ucBase As UcBaseDevX = CType(control, UcBaseDevX)
            If ucBase.UcFunctieToetsen Is Nothing Then
              ' A UcBaseDevX left without a bar is linked to this control's own bar. Its key
              ' requests are then relayed through this control's _SetFunctietoetsenVoorControl.
              ucBase.SetLinkedFunctionkeys(Me.UcFunctieToetsen)

              RemoveHandler ucBase._SetFunctietoetsenVoorControl, AddressOf SetLinkedFunctietoetsenVoorControl
              AddHandler ucBase._SetFunctietoetsenVoorControl, AddressOf SetLinkedFunctietoetsenVoorControl
            End If
          End If
        End If
      Next
    End If
  End Sub

  Public Function AllowHide() As Boolean
    ' A handler vetoes by setting Cancel. With no handler the result is True. Unlike AllowClose,
    ' this check is not gated by m_UseEvents.
    Dim ce As New CancelEventArgs
    RaiseEvent _AllowHide(Me, ce)
    Return Not ce.Cancel
  End Function

  Public Sub AssignParentModule(parentModule As UcEventInterface)
    m_parentModule = parentModule
  End Sub

  Public Sub Close(Optional force As Boolean = False)
    ' force skips only the on-form check; AllowClose is still asked.
    If m_UseEvents AndAlso Not m_isClosing AndAlso (force OrElse IsShown) AndAlso AllowClose() Then
      Try
        m_isClosing = True
        ' The order matters: keys are reset to default texts, then _CloseWithResult fires, then
        ' _CloseUserControl fires, and this control's own handler for that event notifies the
        ' parent module.
        FunctionKeysManager.Instance.DisableFunctietoetsen(Me, True)
        RaiseEvent _CloseWithResult(Me, Me.DialogResult)
        RaiseEvent _CloseUserControl(Me)
        m_lastActiveEditor = Nothing
      Finally
        ' The flag is reset even if a handler throws, so a later Close can run again.
        m_isClosing = False
      End Try
    End If
  End Sub

  Private Sub FixPanelSizes()
    If PcTop IsNot Nothing Then
      PcTop.Margin = New System.Windows.Forms.Padding(0)
      PcTop.Padding = New System.Windows.Forms.Padding(0)
    End If
    If Me.UcFunctieToetsen IsNot Nothing Then
      UcFunctieToetsen.Margin = New System.Windows.Forms.Padding(0)
      ' The bar gets zero margin, a 4-pixel top padding and a fixed height of 40, and keeps its
      ' existing left and right padding.
      UcFunctieToetsen.Padding = New System.Windows.Forms.Padding(UcFunctieToetsen.Padding.Left, 4, UcFunctieToetsen.Padding.Right, 0)
      UcFunctieToetsen.Height = 40
    End If
  End Sub

  Public Sub ForceerFunctietoetsen(ctrl As Control)
    ' Unlike RaiseSetFunctietoetsenVoorControl, this raises the event even when m_UseEvents is
    ' False.
    RaiseEvent _SetFunctietoetsenVoorControl(GlobalFunctions.GetBaseControl(ctrl))
  End Sub

  Private Function GetFunctionKeys() As UcFunctieToetsen
    ' This returns the bar nested controls should share. If external mode is on but no external
    ' instance is set, it falls back to the control's own bar.
    If GebruikExternFKeyControl AndAlso m_externeUcFunctieToetsen IsNot Nothing Then
      Return m_externeUcFunctieToetsen
    Else
      Return UcFunctieToetsen
    End If
  End Function

  Public Function GetFunctionKeysControl() As UcFunctieToetsen Implements IHasFunctionKeys.GetFunctionKeysControl
    ' This always returns the control's own bar, even while an external one is in use.
    Return Me.UcFunctieToetsen
  End Function

  ''' <summary>
  ''' This is the old-mode callback assigned to the bar's FunctietoetsIngedrukt in SetFKeyHandlers.
  ''' </summary>
  Public Sub HandleFunctietoets(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, control As Control)
    If m_disableFunctionKeys = False Then
      If m_UseEvents Then
        RaiseEvent _FunctietoetsIngedrukt(functietoets, control)
      End If
    End If
  End Sub

  Public Function NeedsToClose() As Boolean
    Dim allow As Boolean = True
    If m_isClosing = False AndAlso
     m_UseEvents AndAlso
     IsShown Then

      ' The AllowClose result goes to _NeedsToClose handlers, which may change it. If it is still
      ' True, Close runs and asks AllowClose a second time. When the preconditions fail, the
      ' method returns True without closing.
      allow = AllowClose()
      RaiseEvent _NeedsToClose(allow)
      If allow Then
        Close()
      End If
    End If
    Return allow
  End Function

  Protected Sub NotifyParentClosed(closeReason As CloseReason)
    NotifyParentModule(New FormClosedEventArgs(closeReason))
    ' The reference is dropped after notifying, so a second close does not notify the parent
    ' again.
    m_parentModule = Nothing
  End Sub

  Protected Sub NotifyParentModule(e As EventArgs)
    If m_parentModule IsNot Nothing Then
      m_parentModule.Notify(Me, e)
    End If
  End Sub

  ''' <summary>
  ''' Raises the enter event.
  ''' </summary>
  Public Sub RaiseEnterEvent()
    OnEnter(EventArgs.Empty)
  End Sub

  Public Sub RaiseShownEvent()
    ' This method only raises _Shown once the handle exists; Shown(True) raises it regardless.
    If Me.Created Then
      RaiseEvent _Shown()
    End If
  End Sub

  ''' <summary>
  ''' Implements <see cref="IReceiveFunctionKeys.ReceiveFunctionKey"></see> of the function key mechanism: raises the _FunctietoetsIngedrukt event when the new function keys are enabled.
  ''' </summary>
  ''' <param name="functietoets"></param>
  ''' <param name="control"></param>
  ''' <remarks></remarks>
  Public Sub ReceiveFunctionKey(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByRef control As Control) Implements IReceiveFunctionKeys.ReceiveFunctionKey
    ' This is the new-mode counterpart of HandleFunctietoets. It checks the global flag but not
    ' m_disableFunctionKeys.
    If FunctionKeysGlobals.EnableNewFunctionKeys Then
      RaiseEvent _FunctietoetsIngedrukt(functietoets, control)
    End If
  End Sub

  Public Sub SetDataBinding(control As Control, dataSource As Object, dataMember As String, Optional propertyName As String = "EditValue", Optional clearBindings As Boolean = True)
    ' By default every existing binding on the control is removed, not only the one for
    ' propertyName. Adding a second binding to the same property throws in WinForms.
    If clearBindings Then
      control.DataBindings.Clear()
    End If
    ' Formatting is enabled, and the source is written on every property change instead of on
    ' validation.
    control.DataBindings.Add(propertyName, dataSource, dataMember, True, DataSourceUpdateMode.OnPropertyChanged)
  End Sub

  Public Sub SetBindings(control As Control)
    If Not GlobalFunctions.IsDesignMode Then
      Dim bindingControl As UcBindingInterface
      If TypeOf control Is UcBindingInterface Then
        bindingControl = CType(control, UcBindingInterface)
        ' A control is bound only when it implements UcBindingInterface with a non-empty field and
        ' a non-null source. The binding targets the source's DataSource rather than the
        ' BindingSource itself.
        If Not String.IsNullOrEmpty(bindingControl.BindingField) And bindingControl.BindingSource IsNot Nothing Then
          control.DataBindings.Clear()
          control.DataBindings.Add(bindingControl.BindingProperty, bindingControl.BindingSource.DataSource, bindingControl.BindingField, True,
              DataSourceUpdateMode.OnPropertyChanged)
        End If
      End If
      ' Recursion continues into the children of bound controls as well.
      If control.HasChildren Then
        For Each c As Control In control.Controls
          SetBindings(c)
        Next
      End If
    End If
  End Sub

  Protected Sub SetFKeyHandlers()
    If Not m_disableFunctionKeys AndAlso Not GlobalFunctions.IsDesignMode AndAlso Not GlobalFunctions.IsDesignMode Then
      If FunctionKeysGlobals.EnableNewFunctionKeys Then
        ' New mode only fills empty delegates, pointing them at the manager wrappers.
        If Me._SetFunctietoets Is Nothing Then Me._SetFunctietoets = AddressOf Me._SetFunctietoetsV2
        If Me._DisableFunctietoetsen Is Nothing Then Me._DisableFunctietoetsen = AddressOf Me._DisableFunctietoetsenV2
      Else
        If Not m_gebruikExternFKeyControl Then
          UcFunctieToetsen.FunctietoetsIngedrukt = AddressOf HandleFunctietoets
          _SetFunctietoets = AddressOf UcFunctieToetsen.SetFunctietoets
          _CheckFunctietoets = AddressOf UcFunctieToetsen.CheckFunctietoets
          _DisableFunctietoetsen = AddressOf UcFunctieToetsen.DisableFunctietoetsen
        Else
          ' In external mode with no instance set, the delegates keep whatever they were bound to
          ' before.
          If m_externeUcFunctieToetsen IsNot Nothing Then
            m_externeUcFunctieToetsen.FunctietoetsIngedrukt = AddressOf HandleFunctietoets
            _SetFunctietoets = AddressOf m_externeUcFunctieToetsen.SetFunctietoets
            _CheckFunctietoets = AddressOf m_externeUcFunctieToetsen.CheckFunctietoets
            _DisableFunctietoetsen = AddressOf m_externeUcFunctieToetsen.DisableFunctietoetsen
          End If
        End If
      End If
    End If
  End Sub

  Public Sub SetGridFontSize(view As DevExpress.XtraGrid.Views.Base.BaseView, size As Single)
    ' Each appearance of the view gets a new font of the given size, keeping its family and style.
    For Each ap As DevExpress.Utils.AppearanceObject In view.Appearance
      ap.Font = New System.Drawing.Font(ap.Font.FontFamily, size, ap.Font.Style)
    Next
  End Sub

  Private Sub SetLinkedFunctietoetsenVoorControl(control As Control)
    ' This relays key requests from a linked UcBaseDevX, normalised with GetBaseControl.
    RaiseEvent _SetFunctietoetsenVoorControl(GlobalFunctions.GetBaseControl(control))
  End Sub

  Private Sub SetSpecialSettings(ByRef control As Control)
    If Not GlobalFunctions.IsDesignMode Then
      If HighliteSelectedControls AndAlso TypeOf control Is BaseEdit Then
        Dim e As BaseEdit = CType(control, BaseEdit)
        ' Comparing with Nothing tests for Color.Empty, so a focused colour set in the designer is
        ' kept. Otherwise focused editors get a pale yellow background (255, 255, 128).
        If e.Properties.AppearanceFocused.BackColor = Nothing Then
          Try
            e.Properties.AppearanceFocused.BackColor = Color.FromArgb(255, 255, 128)
          Catch ex As Exception
            ' A failure is logged and swallowed, so one editor cannot stop AddHandlers.
            DebugWriter.Instance.WriteLine("UcBaseFunctionkeysDevX.SetSpecialSettings : " & ex.Message & " " & ex.StackTrace)
          End Try
        End If
      End If
    End If
  End Sub

  Public Sub Shown(Optional forced As Boolean = False)
    ' With forced = True the event fires even before the control's handle has been created.
    If forced OrElse Me.Created Then
      RaiseEvent _Shown()
    End If
  End Sub

  Protected Sub StartNieuweModule(e As UcModuleStartEventArgs)
    DebugWriter.Instance.WriteLine("UcBaseFunctionkeysDevX.StartNieuweModule {0}", e.ToString)
    RaiseEvent _StartNieuweModule(Me, e)
  End Sub

  ''' <summary>
  ''' Updates the function keys.
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub UpdateFunctietoetsen()
    ' The parameterless overload resets the keys with default texts for the currently active
    ' control.
    UpdateFunctietoetsen(Me.ActiveControl, True)
  End Sub

  ''' <summary>
  ''' Updates the function keys.
  ''' </summary>
  ''' <param name="setDefaultText">Indicates if the default texts for the function keys should be used.</param>
  Public Sub UpdateFunctietoetsen(setDefaultText As Boolean)
    UpdateFunctietoetsen(Me.ActiveControl, setDefaultText)
  End Sub

  ''' <summary>
  ''' Updates the function keys.
  ''' </summary>
  ''' <param name="control"></param>
  ''' <param name="setDefaultText">Indicates if the default texts for the function keys should be used.</param>
  ''' <remarks></remarks>
  Public Sub UpdateFunctietoetsen(control As Control, setDefaultText As Boolean)
    If Not GlobalFunctions.IsDesignMode Then
      ' Keys are reset first, then the host is asked to declare the keys for the given control.
      _DisableFunctietoetsen(setDefaultText)
      RaiseEvent _SetFunctietoetsenVoorControl(GlobalFunctions.GetBaseControl(control))
    End If
  End Sub

  Protected Sub UpdateHandlers()
    ' Use this after adding child controls at run time; repeated calls do not subscribe any
    ' handler twice.
    AddHandlers(Me)
  End Sub

  Public Function ValidateLastActiveEditor() As Boolean
    ' A BaseEdit is validated with DoValidate. For a grid, any open cell editor is closed and the
    ' current row committed, and the commit's outcome is returned. Any other control, or Nothing,
    ' gives True.
    If TypeOf LastActiveEditor Is BaseEdit Then
      Return CType(LastActiveEditor, BaseEdit).DoValidate
    ElseIf TypeOf LastActiveEditor Is EasyControls.GridControl Then
      Dim e As EasyControls.GridControl = CType(LastActiveEditor, EasyControls.GridControl)
      If e.FocusedView IsNot Nothing Then
        e.FocusedView.CloseEditor()
        Return e.FocusedView.UpdateCurrentRow()
      End If
    End If
    Return True
  End Function

  Public Sub WantsFocus()
    ' Handlers receive this instance and decide themselves how to give it focus.
    RaiseEvent _WantsFocus(Me)
  End Sub

#Region " IHasFunctionKeys "

  ''' <summary>
  ''' Returns True is function keys are handled by parent object (form, module, ...), False if handled by this instance.
  ''' </summary>
  ''' <remarks></remarks>
  Public ReadOnly Property UsingExternalFunctionKeys As Boolean Implements IHasFunctionKeys.UsingExternalFunctionKeys
    Get
      ' This mirrors GebruikExternFKeyControl, even when no external instance has been assigned.
      Return GebruikExternFKeyControl
    End Get
  End Property

  ''' <summary>
  ''' Returns False. This interface should only be used by Forms.
  ''' </summary>
  Public ReadOnly Property DisableFunctionKeys As Boolean Implements IHasFunctionKeys.DisableFunctionKeys
    Get
      Return False
    End Get
  End Property

#End Region

#Region " ParentObject "

  ''' <summary>
  ''' This stores an arbitrary object for callers; the class itself never reads it.
  ''' </summary>
  Private _ParentObject As Object

  Public Sub AssignParentObject(parentObject As Object)
    _ParentObject = parentObject
  End Sub

  Public Function GetParentObject() As Object
    Return _ParentObject
  End Function

#End Region

#Region " Activators "


  Private Sub SetActiveInputControl()
    ' First choice is the remembered editor, if it can take focus.
    If LastActiveEditor?.CanFocus = True Then
      FunctionKeysManager.Instance.SetActiveControl(Me, LastActiveEditor)
      LastActiveEditor.Focus()
      Return
    End If

    ' activeCanFocus is Nothing when there is no ActiveControl. GetValueOrDefault(True) lets that
    ' case past the first test, but the HasValue check then rejects it. So this step runs only for
    ' an existing, focusable, non-excluded ActiveControl.
    Dim activeCanFocus As Boolean? = ActiveControl?.CanFocus
    If activeCanFocus.GetValueOrDefault(True) Then
      If Not GlobalFunctions.IsExcludedContainerControl(ActiveControl) AndAlso
         activeCanFocus.HasValue Then
        FunctionKeysManager.Instance.SetActiveControl(Me, ActiveControl)
        ActiveControl.Focus()
        Return
      End If
    End If

    ' The fallback runs unless the ActiveControl exists, cannot focus, and SelectNextControlEx
    ' succeeded in moving on from it. SelectNextControlEx is evaluated only when the first test is
    ' False.
    activeCanFocus = ActiveControl?.CanFocus
    If activeCanFocus.GetValueOrDefault() OrElse
       Not GlobalFunctions.SelectNextControlEx(ActiveControl, True, True) OrElse
       Not activeCanFocus.HasValue Then
      ' In the fallback, the form's topmost active control is tried first. If that fails,
      ' SelectNextControlEx from this control is tried, and the current ActiveControl is the last
      ' resort.
      Dim topMostControl As Control = GlobalFunctions.GetTopMostActiveControl(ParentForm?.ActiveControl)
      If topMostControl IsNot Nothing Then
        If topMostControl.CanSelect OrElse topMostControl.CanFocus Then
          topMostControl.Focus()
          Return
        End If
      End If
      If Not GlobalFunctions.SelectNextControlEx(Me, True, True) Then
        FunctionKeysManager.Instance.SetActiveControl(Me, ActiveControl)
        ActiveControl?.Focus()
      End If
    End If
  End Sub


#End Region



End Class
