' A fixed-height strip of function-key buttons in a TableLayoutPanel, which a form sets up per key
' through SetFunctietoets and which reports presses through both an event and a delegate field.
' Presses come from button clicks or from a parent's KeyDown passed to Parent_KeyDown, and both
' end in CheckFunctietoets, which notifies only when the matching button is enabled. The
' configuring methods first call DelayRedraw, which suspends drawing of the button panel until a
' timer ticks, so a burst of changes is painted once. The nested FunctionButton works out its
' visibility from Enabled, Text and AutoHide, so the order in which those are set matters.
Imports System.ComponentModel
Imports Prinevia.EasyCore.WinForms.Components

Public Class UcFunctieToetsen

  ''' <summary>
  ''' Height the strip is pinned to: the constructor sets both MinimumSize and MaximumSize to it,
  ''' and the Size setter overwrites any requested height with it.
  ''' </summary>
  Private Const cFixedHeight As Integer = 36

  ''' <summary>
  ''' Pushes AutoHide to every FunctionButton in the panel. Buttons that may hide get a wider
  ''' minimum of 120 instead of 95. Columns switch to AutoSize so a hidden button's column can
  ''' collapse, or back to Percent so columns share the width by their percentages.
  ''' </summary>
  <DefaultValue(GetType(Boolean), "False")> _
  Public Property VerbergAlsNietActief As Boolean
    Get
      Return m_verbergAlsNietActief
    End Get
    Set(ByVal value As Boolean)

      m_verbergAlsNietActief = value

      For Each lControl As Control In TlpButtons.Controls
        Select Case True
          Case TypeOf lControl Is FunctionButton
            With DirectCast(lControl, FunctionButton)
              .AutoHide = value
              If value Then
                .MinimumSize = New Size(120, .MinimumSize.Height)
              Else
                .MinimumSize = New Size(95, .MinimumSize.Height)
              End If
            End With
        End Select
      Next

      If value Then

        For Each s As TableLayoutStyle In TlpButtons.ColumnStyles
          s.SizeType = SizeType.AutoSize
        Next

      Else

        For Each s As TableLayoutStyle In TlpButtons.ColumnStyles
          s.SizeType = SizeType.Percent
        Next

      End If


    End Set
  End Property
  Private m_verbergAlsNietActief As Boolean
  Private Const c_DefaultVerbergAlsNietActief As String = "False"

  ''' <summary>
  ''' Ends a redraw suspension started in DelayRedraw; its Tick handler resumes drawing.
  ''' </summary>
  Private WithEvents m_RedrawDelay As New EcThreadSafeTimer(Me, 100, False, True)
  ''' <summary>
  ''' Set once per instance and exposed read-only by ID.
  ''' </summary>
  Private c_Id As Guid = Guid.NewGuid
  ''' <summary>
  ''' True from SuspendRedraw until the matching ResumeRedraw, so suspensions are never nested and
  ''' each one is resumed once.
  ''' </summary>
  Private m_RedrawIsSuspended As Boolean = False
  ''' <summary>
  ''' Guards Parent_KeyDown against re-entry while a press is being handled.
  ''' </summary>
  Private g_ProcessingFunctionKeys As Boolean = False

  ''' <summary>
  ''' Raised by CheckFunctietoets before the delegate field is invoked, carrying the key and the
  ''' Control linked to the button.
  ''' </summary>
  Public Event Functietoets_Ingedrukt(sender As Object, e As UcFunctieToetsIngedruktEventArgs)

  ''' <summary>
  ''' A new strip starts with every button disabled and its text cleared, so a form must call
  ''' SetFunctietoets for each key it wants to offer.
  ''' </summary>
  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    DisableFunctietoetsen(True)

    ' Prevent changing the size
    Dim lSize As New Size(0, cFixedHeight)
    ' A width of 0 means no limit in WinForms, so only the height is fixed, at 36.
    MyBase.MinimumSize = lSize
    MyBase.MaximumSize = lSize

  End Sub

  ''' <summary>
  ''' When False, DelayRedraw does nothing and each change is painted at once.
  ''' </summary>
  <System.ComponentModel.ParenthesizePropertyName(True), _
  System.ComponentModel.DefaultValue(GetType(Boolean), "True")> _
  Public Property DelayedRedraw As Boolean
    Get
      Return m_delayedRedraw
    End Get
    Set(ByVal value As Boolean)
      m_delayedRedraw = value
    End Set
  End Property
  Private m_delayedRedraw As Boolean = True

  Public ReadOnly Property ID As Guid
    Get
      Return c_Id
    End Get
  End Property

  Private Sub UpdateFunctietoetsen()

    DelayRedraw()

    For Each lControl As Control In TlpButtons.Controls
      If TypeOf lControl Is FunctionButton Then
        With DirectCast(lControl, FunctionButton)
          .AutoHide = VerbergAlsNietActief
        End With
      End If
    Next

  End Sub

  ''' <summary>
  ''' Select Case compares values, so the alias FunctionKeys.F4 (equal to Keys.F4) also returns
  ''' BtnF4. Escape values and any other value give Nothing, which SetFunctietoets treats as a
  ''' no-op.
  ''' </summary>
  Private Function GetFunctionButton(ByVal functietoets As FunctionButton.FunctionKeys) As FunctionButton

    Select Case functietoets
      Case FunctionButton.FunctionKeys.F4_Terug
        Return Me.BtnF4
      Case FunctionButton.FunctionKeys.F1
        Return Me.BtnF1
      Case FunctionButton.FunctionKeys.F2
        Return Me.BtnF2
      Case FunctionButton.FunctionKeys.F3
        Return Me.BtnF3
      Case FunctionButton.FunctionKeys.F5_Verwijder
        Return Me.BtnF5
      Case FunctionButton.FunctionKeys.F6_Zoek
        Return Me.BtnF6
      Case FunctionButton.FunctionKeys.F7_Onderhoud
        Return Me.BtnF7
      Case FunctionButton.FunctionKeys.F8
        Return Me.BtnF8
      Case FunctionButton.FunctionKeys.F9_Opslaan
        Return Me.BtnF9
      Case FunctionButton.FunctionKeys.F10
        Return Me.BtnF10
      Case FunctionButton.FunctionKeys.F11
        Return Me.BtnF11
      Case FunctionButton.FunctionKeys.F12_Verwerk
        Return Me.BtnF12
      Case Else
        Return Nothing ' Tekst en EventHandler kunnen niet worden aangepast voor EscKnop
    End Select

  End Function

  Public Delegate Sub FunctietoetsIngedrukt_Delegate(ByVal functietoets As FunctionButton.FunctionKeys, ByVal control As Control)
  ''' <summary>
  ''' A single callback that works alongside the event. It is invoked after the event and only when
  ''' it is not Nothing.
  ''' </summary>
  Public FunctietoetsIngedrukt As FunctietoetsIngedrukt_Delegate

  ''' <summary>
  ''' Blank or whitespace-only text falls back to the key's standard label. The autoHide argument
  ''' counts only while VerbergAlsNietActief is on. The control is stored on the button and handed
  ''' back with each press.
  ''' </summary>
  Public Sub SetFunctietoets(ByVal functietoets As FunctionButton.FunctionKeys, ByVal tekst As String, _
               Optional ByVal actief As Boolean = True, Optional ByVal autoHide As Boolean = True, _
               Optional ByVal control As Control = Nothing)

    Dim lFunctietoets As FunctionButton

    DelayRedraw()

    lFunctietoets = GetFunctionButton(functietoets)

    If lFunctietoets Is Nothing Then
      'Do nothing
    Else
      ' Example: (F9_Opslaan, "  ") gives "Opslaan"; (F8, "") gives "", so with AutoHide on, F8 is
      ' hidden.
      Dim lTekst As String = If(Not String.IsNullOrEmpty(tekst) AndAlso tekst.Trim <> "", tekst, GetStandaardTekst(lFunctietoets))
      ' With strip-wide hiding off, AutoHide is forced to False, so the button stays visible even
      ' when disabled.
      Dim lAutoHide As Boolean = If(m_verbergAlsNietActief, autoHide, False)

      ' Text goes before Enabled and AutoHide, because their setters work out visibility from the
      ' current text. Each property is set only on a change, so its setter does not run again;
      ' AutoHide is also set after a text change, so visibility is worked out again.
      Dim lTekstGewijzigd As Boolean = (lFunctietoets.Text <> lTekst)
      If lTekstGewijzigd Then
        lFunctietoets.Text = lTekst
      End If
      If lFunctietoets.Enabled <> actief Then
        lFunctietoets.Enabled = actief
      End If
      If lTekstGewijzigd OrElse lFunctietoets.AutoHide <> lAutoHide Then
        lFunctietoets.AutoHide = lAutoHide
      End If

      ' Assigned every time, so passing Nothing removes an earlier link.
      lFunctietoets.Control = control

    End If

  End Sub

  ''' <summary>
  ''' Returns the Enabled state of the first FunctionButton in the panel whose key value matches, or
  ''' False if none matches. The event and the delegate fire only for an enabled button when
  ''' useCallBack is True. With useCallBack False it is a plain "is this key available" query.
  ''' </summary>
  Public Function CheckFunctietoets(ByVal functietoets As FunctionButton.FunctionKeys, Optional ByVal useCallBack As Boolean = True) As Boolean

    Dim lButtonEnabled As Boolean = False
    For Each lControl As Control In TlpButtons.Controls
      If TypeOf lControl Is FunctionButton Then
        Dim lFunctionButton As FunctionButton = DirectCast(lControl, FunctionButton)
        If lFunctionButton.FunctionKey = functietoets Then
          lButtonEnabled = lFunctionButton.Enabled
          If lButtonEnabled Then
            If useCallBack Then
              RaiseEvent Functietoets_Ingedrukt(Me, New UcFunctieToetsIngedruktEventArgs With {.Functietoets = lFunctionButton.FunctionKey, .Control = lFunctionButton.Control})
              If FunctietoetsIngedrukt IsNot Nothing Then
                FunctietoetsIngedrukt.Invoke(lFunctionButton.FunctionKey, lFunctionButton.Control)
              End If
            End If
          End If
          ' Stops at the first match, so if two buttons share a key value, only the earlier one in
          ' the panel's control order counts.
          Exit For
        End If
      End If
    Next

    Return lButtonEnabled

  End Function

  ''' <summary>
  ''' Through the Enabled setter, each button with AutoHide on is also hidden. With wisTekst set,
  ''' the texts are cleared as well.
  ''' </summary>
  Public Sub DisableFunctietoetsen(Optional ByVal wisTekst As Boolean = False)

    DelayRedraw()

    For Each lControl As Control In TlpButtons.Controls
      If TypeOf lControl Is FunctionButton Then
        With DirectCast(lControl, FunctionButton)
          ' Set only on a change, so the setter's visibility logic does not run again for buttons
          ' that are already disabled.
          If .Enabled Then
            .Enabled = False
          End If
        End With
      End If
    Next

    If wisTekst Then
      WisTeksten()
    End If

  End Sub

  Private Sub SetStandaardTeksten()

    DelayRedraw()

    For Each lControl As Control In TlpButtons.Controls
      If TypeOf lControl Is FunctionButton Then
        SetStandaardTekst(DirectCast(lControl, FunctionButton))
      End If
    Next

  End Sub

  ''' <summary>
  ''' Clearing text through the FunctionButton Text setter also hides buttons that have AutoHide on.
  ''' </summary>
  Private Sub WisTeksten()

    DelayRedraw()

    For Each lControl As Control In TlpButtons.Controls
      If TypeOf lControl Is FunctionButton Then
        With DirectCast(lControl, FunctionButton)
          If .Text <> "" Then
            .Text = ""
          End If
        End With
      End If
    Next

  End Sub

  ''' <summary>
  ''' Assigns the same labels that GetStandaardTekst returns; keys with no standard label get "".
  ''' </summary>
  Private Sub SetStandaardTekst(ByVal functietoets As FunctionButton)

    DelayRedraw()

    With functietoets
      Select Case .FunctionKey
        Case FunctionButton.FunctionKeys.F4_Terug
          .Text = "Terug"
        Case FunctionButton.FunctionKeys.F5_Verwijder
          .Text = "Verwijder"
        Case FunctionButton.FunctionKeys.F6_Zoek
          .Text = "Zoek"
        Case FunctionButton.FunctionKeys.F7_Onderhoud
          .Text = "Onderhoud"
        Case FunctionButton.FunctionKeys.F9_Opslaan
          .Text = "Opslaan"
        Case FunctionButton.FunctionKeys.F12_Verwerk
          .Text = "Verwerk"
        Case Else
          .Text = ""
      End Select
    End With

  End Sub

  ''' <summary>
  ''' Supplies the label SetFunctietoets uses for blank text. Keys with no standard label (F1, F2,
  ''' F3, F8, F10, F11) return "".
  ''' </summary>
  Private Function GetStandaardTekst(ByVal functietoets As FunctionButton) As String

    Select Case functietoets.FunctionKey
      Case FunctionButton.FunctionKeys.F4_Terug
        Return "Terug"
      Case FunctionButton.FunctionKeys.F5_Verwijder
        Return "Verwijder"
      Case FunctionButton.FunctionKeys.F6_Zoek
        Return "Zoek"
      Case FunctionButton.FunctionKeys.F7_Onderhoud
        Return "Onderhoud"
      Case FunctionButton.FunctionKeys.F9_Opslaan
        Return "Opslaan"
      Case FunctionButton.FunctionKeys.F12_Verwerk
        Return "Verwerk"
      Case Else
        Return ""
    End Select

  End Function

  ''' <summary>
  ''' Clicks go through CheckFunctietoets, so a click and the matching key press pass the same
  ''' enabled check and give the same notifications.
  ''' </summary>
  Private Sub Btn_Click(sender As Object, e As System.EventArgs) Handles _
    BtnF1.Click, BtnF2.Click, BtnF3.Click, BtnF4.Click, _
    BtnF5.Click, BtnF6.Click, BtnF7.Click, BtnF8.Click, _
    BtnF9.Click, BtnF10.Click, BtnF11.Click, BtnF12.Click

    MyClass.CheckFunctietoets(DirectCast(sender, FunctionButton).FunctionKey)

  End Sub

  Public Sub SetParentForm(parentForm As Form)
    'Do Nothing;
  End Sub

  Private Sub UcFunctieToetsen_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

  End Sub

  ''' <summary>
  ''' Meant to be attached to a parent's KeyDown. Only F1–F12 not yet handled are processed, and the
  ''' key is marked handled even when its button is disabled or a press is already being processed,
  ''' so the parent does not act on it too.
  ''' </summary>
  Public Sub Parent_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs)

    Select Case e.KeyCode
      ' Keys.F1 to Keys.F12 are consecutive values, so the range covers exactly the twelve
      ' function keys.
      Case Keys.F1 To Keys.F12
        If Not e.Handled Then
          If Not g_ProcessingFunctionKeys Then
            g_ProcessingFunctionKeys = True
            Try
              ' KeyCode converts directly to FunctionKeys because the enum values are Keys codes,
              ' e.g. Keys.F5 equals FunctionKeys.F5_Verwijder.
              Me.CheckFunctietoets(e.KeyCode)
            Finally
              g_ProcessingFunctionKeys = False
            End Try
          End If
          e.Handled = True
        End If
    End Select

  End Sub

  Public Sub Parent_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs)

  End Sub

  ''' <summary>
  ''' The first call suspends painting of the button panel and starts the timer. Later calls while
  ''' suspended restart it, pushing the resume back so a series of changes shows at once. Skipped in
  ''' the designer so the design surface draws normally.
  ''' </summary>
  Private Sub DelayRedraw()

    If Not Me.DesignMode AndAlso m_delayedRedraw Then

      If m_RedrawIsSuspended Then
        m_RedrawDelay.Restart()
      Else
        ' Stopped before the flag is set and drawing is suspended, so the timer starts fresh for
        ' this suspension.
        m_RedrawDelay.Stop()
        m_RedrawIsSuspended = True
        GlobalFunctions.SuspendRedraw(Me.TlpButtons)
        m_RedrawDelay.Start()
      End If

    End If

  End Sub

  Private Sub m_RedrawDelay_Tick(sender As Object, e As System.EventArgs) Handles m_RedrawDelay.Tick

    ' The flag check keeps ResumeRedraw paired with an earlier SuspendRedraw.
    If m_RedrawIsSuspended Then
      GlobalFunctions.ResumeRedraw(Me.TlpButtons)
      m_RedrawIsSuspended = False
    End If

  End Sub

  ''' <summary>
  ''' Width passes through; height is always replaced, e.g. a request of (500, 80) becomes (500,
  ''' 36).
  ''' </summary>
  Public Overloads Property Size As System.Drawing.Size
    Get
      Return MyBase.Size
    End Get
    Set(ByVal Value As Size)
      Value.Height = cFixedHeight
      MyBase.Size = Value
    End Set
  End Property

  ''' <summary>
  ''' Shadowed as read-only so callers cannot loosen the limits set in the constructor.
  ''' </summary>
  Public Shadows ReadOnly Property MinimumSize As System.Drawing.Size
    Get
      Return MyBase.MinimumSize
    End Get
  End Property

  <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
  Public Shadows ReadOnly Property MaximumSize As System.Drawing.Size
    Get
      Return MyBase.MaximumSize
    End Get
  End Property

  ''' <summary>
  ''' A DevExpress SimpleButton bound to one function key. It shows that key's image and decides its
  ''' own visibility from Enabled, Text and AutoHide.
  ''' </summary>
  <ToolboxItem(True)> _
  Public Class FunctionButton
    Inherits DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Values are Keys codes. Several names share a value (F4, _F4 and F4_Terug are all Keys.F4;
    ''' four names map to Escape), so comparisons and Select Case cannot tell aliases apart.
    ''' </summary>
    Public Enum FunctionKeys
      F1 = Keys.F1
      F2 = Keys.F2
      F3 = Keys.F3
      F4_Terug = Keys.F4
      F5_Verwijder = Keys.F5
      F6_Zoek = Keys.F6
      F7_Onderhoud = Keys.F7
      F8 = Keys.F8
      F9_Opslaan = Keys.F9
      F10 = Keys.F10
      F11 = Keys.F11
      F12_Verwerk = Keys.F12
      F4 = Keys.F4
      F5 = Keys.F5
      F6 = Keys.F6
      F7 = Keys.F7
      F9 = Keys.F9
      F12 = Keys.F12
      _F4 = Keys.F4
      _F10 = Keys.F10
      Esc = Keys.Escape
      Annuleer_Esc = Keys.Escape
      AfBreken = Keys.Escape
      Close = Keys.Escape
    End Enum

    ''' <summary>
    ''' Kept as strings so the same text feeds the DefaultValue attributes and is parsed in the
    ''' constructor, keeping designer defaults and actual start values equal.
    ''' </summary>
    Private Const c_DefaultSize As String = "100,22"
    Private Const c_DefaultMinimumSize As String = "95,22"
    Private Const c_DefaultMaximumSize As String = "200,22"
    Private Const c_DefaultMargin As String = "3,3,3,3"
    Private Const c_DefaultFunctionKey As String = "F1"
    Private Const c_DefaultAutoHide As String = "False"
    Private Const c_DefaultEnabled As String = "True"

    Public Sub New()

      MyBase.New()

      ' Example: "100,22" splits into Size(100, 22).
      MyBase.Size = New Size(CInt(c_DefaultSize.Split(","c)(0)), CInt(c_DefaultSize.Split(","c)(1)))
      MyBase.MinimumSize = New Size(CInt(c_DefaultMinimumSize.Split(","c)(0)), CInt(c_DefaultMinimumSize.Split(","c)(1)))
      MyBase.MaximumSize = New Size(CInt(c_DefaultMaximumSize.Split(","c)(0)), CInt(c_DefaultMaximumSize.Split(","c)(1)))
      MyBase.Margin = New Padding(CInt(c_DefaultMargin.Split(","c)(0)), CInt(c_DefaultMargin.Split(","c)(1)), CInt(c_DefaultMargin.Split(","c)(2)), CInt(c_DefaultMargin.Split(","c)(3)))

      ' Going through the property, not the field, also assigns the F1 image.
      Me.FunctionKey = [Enum].Parse(GetType(FunctionKeys), c_DefaultFunctionKey)
      ' The string converts to False, so the setter runs and makes the button visible.
      Me.AutoHide = c_DefaultAutoHide ' New to force property procedure settings
      Me.Enabled = CBool(c_DefaultEnabled)

    End Sub

    ''' <summary>
    ''' Hidden from the property grid because the image follows FunctionKey.
    ''' </summary>
    <Browsable(False)> _
    Public Overloads Property Image() As System.Drawing.Image
      Get
        Return MyBase.Image
      End Get
      Set(ByVal value As System.Drawing.Image)
        MyBase.Image = value
      End Set
    End Property

    ''' <summary>
    ''' Any control linked by SetFunctietoets; it is passed back in the event args and to the
    ''' delegate.
    ''' </summary>
    <Browsable(False)> _
    Public Property Control As Control
      Get
        Return m_Control
      End Get
      Set(ByVal value As Control)
        m_Control = value
      End Set
    End Property
    Private m_Control As Control = Nothing

    ''' <summary>
    ''' Visibility rule: with AutoHide on, the button shows only when it is enabled and has
    ''' non-empty text; with AutoHide off, it always shows. Example: AutoHide on, Text "Zoek",
    ''' Enabled False gives hidden.
    ''' </summary>
    <DefaultValue(GetType(Boolean), "True")>
    Public Overloads Property Enabled As Boolean
      Get
        Return MyBase.Enabled
      End Get
      Set(ByVal value As Boolean)
        MyBase.Enabled = value
        If AutoHide Then
          If Not value OrElse String.IsNullOrEmpty(Me.Text) Then
            MyBase.Visible = False
          Else
            MyBase.Visible = True
          End If
        Else
          MyBase.Visible = True
        End If
      End Set
    End Property

    ''' <summary>
    ''' Applies the same visibility rule as the Enabled setter, so turning AutoHide off always shows
    ''' the button.
    ''' </summary>
    <DefaultValue(GetType(Boolean), "False")> _
    Public Overloads Property AutoHide As Boolean
      Get
        Return m_AutoHide
      End Get
      Set(ByVal value As Boolean)
        m_AutoHide = value
        If AutoHide Then
          If Not Me.Enabled OrElse String.IsNullOrEmpty(Me.Text) Then
            MyBase.Visible = False
          Else
            MyBase.Visible = True
          End If
        Else
          MyBase.Visible = True
        End If
      End Set
    End Property
    Private m_AutoHide As Boolean

    ''' <summary>
    ''' Empty text can hide the button, but non-empty text never shows it again here; only the
    ''' Enabled or AutoHide setters do that.
    ''' </summary>
    Public Overrides Property Text As String
      Get
        Return MyBase.Text
      End Get
      Set(value As String)
        If MyBase.Text <> value Then
          MyBase.Text = value
          If String.IsNullOrEmpty(value) AndAlso AutoHide Then
            MyBase.Visible = False
          End If
        End If
      End Set
    End Property

    ''' <summary>
    ''' Sets the image for the twelve main names. Aliases match by value (F4 hits the F4_Terug
    ''' case), and Escape values match no case, so the previous image stays.
    ''' </summary>
    <DefaultValue(GetType(FunctionKeys), c_DefaultFunctionKey)> _
    Public Property FunctionKey As FunctionKeys
      Get
        Return m_FunctionKey
      End Get
      Set(ByVal value As FunctionKeys)
        m_FunctionKey = value
        Select Case value
          Case FunctionKeys.F1
            MyBase.Image = My.Resources.F1
          Case FunctionKeys.F2
            MyBase.Image = My.Resources.F2
          Case FunctionKeys.F3
            MyBase.Image = My.Resources.F3
          Case FunctionKeys.F4_Terug
            MyBase.Image = My.Resources.F4
          Case FunctionKeys.F5_Verwijder
            MyBase.Image = My.Resources.F5
          Case FunctionKeys.F6_Zoek
            MyBase.Image = My.Resources.F6
          Case FunctionKeys.F7_Onderhoud
            MyBase.Image = My.Resources.F7
          Case FunctionKeys.F8
            MyBase.Image = My.Resources.F8
          Case FunctionKeys.F9_Opslaan
            MyBase.Image = My.Resources.F9
          Case FunctionKeys.F10
            MyBase.Image = My.Resources.F10
          Case FunctionKeys.F11
            MyBase.Image = My.Resources.F11
          Case FunctionKeys.F12_Verwerk
            MyBase.Image = My.Resources.F12
        End Select
      End Set
    End Property
    Private m_FunctionKey As FunctionKeys

    ''' <summary>
    ''' These overloads exist to carry DefaultValue attributes, so the designer does not write
    ''' values equal to the defaults and can reset to them.
    ''' </summary>
    <DefaultValue(GetType(Size), c_DefaultSize)> _
    Public Overloads Property Size As Size
      Get
        Return MyBase.Size
      End Get
      Set(value As Size)
        MyBase.Size = value
      End Set
    End Property

    <DefaultValue(GetType(Size), c_DefaultMinimumSize)> _
    Public Overloads Property MinimumSize As Size
      Get
        Return MyBase.MinimumSize
      End Get
      Set(value As Size)
        MyBase.MinimumSize = value
      End Set
    End Property

    <DefaultValue(GetType(Size), c_DefaultMaximumSize)> _
    Public Overloads Property MaximumSize As Size
      Get
        Return MyBase.MaximumSize
      End Get
      Set(value As Size)
        MyBase.MaximumSize = value
      End Set
    End Property

    <DefaultValue(GetType(Padding), c_DefaultMargin)> _
    Public Overloads Property Margin As Padding
      Get
        Return MyBase.Margin
      End Get
      Set(value As Padding)
        MyBase.Margin = value
      End Set
    End Property

  End Class

End Class
