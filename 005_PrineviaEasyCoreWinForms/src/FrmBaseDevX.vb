''' <summary>
''' A base form that connects its DevExpress controls to a shared style controller, applies one font
''' size to editors, group controls and grid views, and passes the validation and click events of
''' its input controls on as form-level events. On Load, with layout suspended, it first gives
''' unstyled editors the ScStandaardTekst controller, then attaches the event handlers, then sets
''' FontSize to 9.75. Setting FontSize rebuilds the fonts of both style controllers and walks the
''' controls again. Each walk starts at the form and follows GetNextControl in tab order until it
''' returns Nothing. Derived forms can handle the three events instead of wiring each control.
''' </summary>
Public Class FrmBaseDevX

    Public Event _ValideerIngaven(control As Control, e As System.ComponentModel.CancelEventArgs)
    Public Event _ValidatieOK(control As Control, e As EventArgs)
    Public Event _KnopIngedrukt(control As Control)

    ''' <summary>
    ''' These attributes hide the property from the Properties window and keep it out of
    ''' designer-generated code, so the size always comes from code such as Load.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property FontSize As Single
        Get
            ' Reads only the normal appearance of ScStandaardTekst. The ScResultaatTekst fonts are
            ' assumed to match.
            Return ScStandaardTekst.Appearance.Font.Size
        End Get
        Set(value As Single)
            ' A Font's size cannot be changed in place, so each appearance gets a new Font with
            ' the same family and style. For example, a bold 8.25 font becomes a bold 9.75 font.
            Me.ScStandaardTekst.Appearance.Font = New System.Drawing.Font(Me.ScStandaardTekst.Appearance.Font.FontFamily, value, Me.ScStandaardTekst.Appearance.Font.Style)
            Me.ScStandaardTekst.AppearanceDisabled.Font = New System.Drawing.Font(Me.ScStandaardTekst.AppearanceDisabled.Font.FontFamily, value, Me.ScStandaardTekst.AppearanceDisabled.Font.Style)
            Me.ScStandaardTekst.AppearanceDropDown.Font = New System.Drawing.Font(Me.ScStandaardTekst.AppearanceDropDown.Font.FontFamily, value, Me.ScStandaardTekst.AppearanceDropDown.Font.Style)
            Me.ScStandaardTekst.AppearanceDropDownHeader.Font = New System.Drawing.Font(Me.ScStandaardTekst.AppearanceDropDownHeader.Font.FontFamily, value, Me.ScStandaardTekst.AppearanceDropDownHeader.Font.Style)
            Me.ScStandaardTekst.AppearanceFocused.Font = New System.Drawing.Font(Me.ScStandaardTekst.AppearanceFocused.Font.FontFamily, value, Me.ScStandaardTekst.AppearanceFocused.Font.Style)
            Me.ScStandaardTekst.AppearanceReadOnly.Font = New System.Drawing.Font(Me.ScStandaardTekst.AppearanceReadOnly.Font.FontFamily, value, Me.ScStandaardTekst.AppearanceReadOnly.Font.Style)

            Me.ScResultaatTekst.Appearance.Font = New System.Drawing.Font(Me.ScResultaatTekst.Appearance.Font.FontFamily, value, Me.ScResultaatTekst.Appearance.Font.Style)
            Me.ScResultaatTekst.AppearanceDisabled.Font = New System.Drawing.Font(Me.ScResultaatTekst.AppearanceDisabled.Font.FontFamily, value, Me.ScResultaatTekst.AppearanceDisabled.Font.Style)
            Me.ScResultaatTekst.AppearanceDropDown.Font = New System.Drawing.Font(Me.ScResultaatTekst.AppearanceDropDown.Font.FontFamily, value, Me.ScResultaatTekst.AppearanceDropDown.Font.Style)
            Me.ScResultaatTekst.AppearanceDropDownHeader.Font = New System.Drawing.Font(Me.ScResultaatTekst.AppearanceDropDownHeader.Font.FontFamily, value, Me.ScResultaatTekst.AppearanceDropDownHeader.Font.Style)
            Me.ScResultaatTekst.AppearanceFocused.Font = New System.Drawing.Font(Me.ScResultaatTekst.AppearanceFocused.Font.FontFamily, value, Me.ScResultaatTekst.AppearanceFocused.Font.Style)
            Me.ScResultaatTekst.AppearanceReadOnly.Font = New System.Drawing.Font(Me.ScResultaatTekst.AppearanceReadOnly.Font.FontFamily, value, Me.ScResultaatTekst.AppearanceReadOnly.Font.Style)

            ' The second walk passes the new size to group controls, grid views and buttons.
            ' Editors that already have a controller keep it and follow its new font.
            SetStylecontroller(Me, ScStandaardTekst)
        End Set
    End Property

    Private Sub SetStylecontroller(ByRef baseControl As Control, ByRef styleController As DevExpress.XtraEditors.StyleController)

        Dim ctrl As Control = baseControl

        Do

            ' The controller is assigned only where none is set, so controls already bound to
            ' ScResultaatTekst or another controller keep it.
            If TypeOf ctrl Is DevExpress.XtraEditors.BaseControl Then
                If CType(ctrl, DevExpress.XtraEditors.BaseControl).StyleController Is Nothing Then
                    CType(ctrl, DevExpress.XtraEditors.BaseControl).StyleController = styleController
                End If
                ' This check sits outside the Nothing test, so buttons get the controller's font
                ' even when they already have their own controller.
                If TypeOf ctrl Is DevExpress.XtraEditors.SimpleButton Then
                    CType(ctrl, DevExpress.XtraEditors.SimpleButton).Appearance.Font = styleController.Appearance.Font
                End If

            ElseIf TypeOf ctrl Is DevExpress.XtraEditors.GroupControl Then
                ' The caption is always bold in the controller's family and size. The body keeps
                ' the controller's style.
                CType(ctrl, DevExpress.XtraEditors.GroupControl).AppearanceCaption.Font = New System.Drawing.Font(styleController.Appearance.Font.FontFamily, styleController.Appearance.Font.Size, System.Drawing.FontStyle.Bold)
                CType(ctrl, DevExpress.XtraEditors.GroupControl).Appearance.Font = New System.Drawing.Font(styleController.Appearance.Font.FontFamily, styleController.Appearance.Font.Size, styleController.Appearance.Font.Style)
            ElseIf TypeOf ctrl Is DevExpress.XtraGrid.GridControl Then
                For Each view As DevExpress.XtraGrid.Views.Base.BaseView In CType(ctrl, DevExpress.XtraGrid.GridControl).Views
                    SetGridFontSize(view, styleController.Appearance.Font.Size)
                Next
            End If

            ' GetNextControl is called on the form, so it walks all of the form's descendants. The
            ' form itself is the first control visited and matches no branch.
            ctrl = MyBase.GetNextControl(ctrl, True)
        Loop While ctrl IsNot Nothing

    End Sub

    Private Sub SetGrowAndShrink(ByRef baseControl As Control)

        Dim ctrl As Control = baseControl

        Do

            If TypeOf ctrl Is DevExpress.XtraEditors.GroupControl Then
                If CType(ctrl, DevExpress.XtraEditors.GroupControl).AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly Then
                End If

            ElseIf TypeOf ctrl Is TableLayoutPanel Then

            End If

            ctrl = MyBase.GetNextControl(ctrl, True)
        Loop While ctrl IsNot Nothing

    End Sub

    Public Sub SetGridFontSize(view As DevExpress.XtraGrid.Views.Base.BaseView, size As Single)
        ' Every appearance of the view is resized, keeping each one's own family and style.
        For Each appearance As DevExpress.Utils.AppearanceObject In view.Appearance
            appearance.Font = New System.Drawing.Font(appearance.Font.FontFamily, size, appearance.Font.Style)
        Next
    End Sub

    Private Sub FrmBaseDevX_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.SuspendLayout()

        ' Assigns controllers before the handlers are attached and before the font size is set.
        ' The FontSize setter then repeats this walk with the final size.
        SetStylecontroller(Me, ScStandaardTekst)

        AddHandlers(Me)

        ' Fixed at 9.75 after the controls are wired, which overrides any size set in the
        ' designer.
        FontSize = 9.75F

        Me.ResumeLayout()
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        ' Gives a 2-pixel margin on every side of the form's client area.
        Padding = New Padding(2, 2, 2, 2)

    End Sub

    Private Sub AddHandlers(ByRef baseControl As Control)

        Dim ctrl As Control = baseControl

        Do

            ' AddHandlers runs once, in Load. A control that cannot be focused or selected at that
            ' point never gets handlers and never raises the form's events.
            If (ctrl.CanFocus OrElse ctrl.CanSelect) AndAlso (TypeOf ctrl Is DevExpress.XtraEditors.BaseEdit OrElse TypeOf ctrl Is Prinevia.EasyCore.WinForms.EasyControls.GridControl OrElse TypeOf ctrl Is Prinevia.EasyCore.WinForms.EasyControls.SimpleButton) Then

                AddHandler ctrl.Validating, AddressOf Control_Validating
                AddHandler ctrl.Validated, AddressOf Control_Validated

                If TypeOf ctrl Is Prinevia.EasyCore.WinForms.EasyControls.SimpleButton Then
                    AddHandler ctrl.Click, AddressOf Control_Click
                ElseIf TypeOf ctrl Is Prinevia.EasyCore.WinForms.EasyControls.ButtonEdit Then
                    ' VB's relaxed delegate conversion lets Control_Click also handle ButtonClick,
                    ' whose arguments arrive as EventArgs.
                    AddHandler CType(ctrl, Prinevia.EasyCore.WinForms.EasyControls.ButtonEdit).ButtonClick, AddressOf Control_Click
                End If

            End If

            ctrl = MyBase.GetNextControl(ctrl, True)
        Loop While ctrl IsNot Nothing

    End Sub

    Private Sub Control_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)

        If TypeOf sender Is Control Then
            ' The same CancelEventArgs is passed on. A handler that sets Cancel keeps focus in the
            ' control, and Validated then does not fire.
            RaiseEvent _ValideerIngaven(CType(sender, Control), e)
        End If

    End Sub

    Private Sub Control_Validated(sender As Object, e As EventArgs)

        If TypeOf sender Is Control Then
            ' WinForms raises this only after Validating finished without Cancel, so _ValidatieOK
            ' means the input was accepted.
            RaiseEvent _ValidatieOK(CType(sender, Control), e)
        End If

    End Sub
    Private Sub Control_Click(sender As Object, e As EventArgs)

        If TypeOf sender Is Control Then
            RaiseEvent _KnopIngedrukt(CType(sender, Control))
        End If

    End Sub

    ''' <summary>
    ''' Only stored and returned here. The form's own code never reads it.
    ''' </summary>
    Public Property Context() As EcContext
        Get
            Return m_context
        End Get
        Set(ByVal Value As EcContext)
            m_context = Value
        End Set
    End Property
    Private m_context As EcContext

End Class
