' Extends the DevExpress backstage view so each tab can host a UcBaseFunctionkeysDevX module and
' follow it. When AutoLinkModule is on, OnControlAdded hooks each tab's client control. Those
' hooks copy the hosted module's caption and image onto its tab, pass its close request on as
' CloseUserControl, and block leaving a tab whose module does not allow closing. A click on
' another tab first raises SelectedTabChanging, which a handler can cancel, and each tab change or
' parent change moves focus into the selected tab's content. All instances share one
' BarAndDockingController, which the first constructor creates.
Option Explicit On
Option Strict On
Option Compare Binary
Option Infer On

Imports System.ComponentModel
Imports Prinevia.EasyCore.WinForms.Components
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.ViewInfo

Namespace EasyControls
<ToolboxItem(True)>
<ToolboxBitmap(GetType(DevExpress.XtraBars.Ribbon.BackstageViewControl))>
Public Class BackstageViewControl
    Inherits DevExpress.XtraBars.Ribbon.BackstageViewControl
    Implements UcLabelModeInterface

    ''' <summary>
    ''' Raised only from UcBaseFunctionkeysDevX__CloseUserControl, which forwards a hosted module's
    ''' _CloseUserControl; the control is passed ByRef as it was received.
    ''' </summary>
    Public Delegate Sub CloseUserControlEventHandler(ByRef control As UcBaseFunctionkeysDevX)
    Public Event CloseUserControl As CloseUserControlEventHandler

    ''' <summary>
    ''' Only OnMouseDown raises this, before a click switches tabs; setting Cancel on the arguments
    ''' stops the switch.
    ''' </summary>
    Public Delegate Sub SelectedTabChangingEventHandler(sender As Object, e As BackstageViewTabItemChangingEventArgs)
    Public Event SelectedTabChanging As SelectedTabChangingEventHandler

    ''' <summary>
    ''' Text form of the default margin. The DefaultValue attribute on Margin uses it as is, and the
    ''' constructor splits it on commas, so the designer default and the real start value stay
    ''' equal.
    ''' </summary>
    Private Const C_DefaultMargin As String = "0,0,0,0"

    ''' <summary>
    ''' Gates all module linking. It is checked on each call, so switching it off later also
    ''' silences hooks that are already attached.
    ''' </summary>
    Private _AutoLinkModule As Boolean

    <DefaultValue(GetType(Boolean), "False")>
    <ParenthesizePropertyName(True)>
    <Browsable(True)>
    Public Property AutoLinkModule() As Boolean
        Get
            Return _AutoLinkModule
        End Get
        Set(ByVal value As Boolean)
            _AutoLinkModule = value
        End Set
    End Property

    ''' <summary>
    ''' Shared by every instance. The first constructor run creates it and later instances reuse it,
    ''' so its look and feel is set only once.
    ''' </summary>
    Private Shared WithEvents m_BarAndDockingController As DevExpress.XtraBars.BarAndDockingController = Nothing

    Private m_controlGroupController As ucControlGroupController = Nothing
    <ParenthesizePropertyName(True)>
    Public Property ControlGroupController() As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            ' Keeps group membership in step. Assigning Nothing removes this control from the old
            ' group. Assigning a different group removes it from the old group and adds it to the
            ' new one. Assigning the current group again changes nothing. For example, moving from
            ' group A to group B calls A.Remove(Me) and then B.Add(Me).
            If (value Is Nothing) Then
                If (m_controlGroupController IsNot Nothing) Then m_controlGroupController.Remove(Me)
            Else
                If (m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value) Then m_controlGroupController.Remove(Me)
                If (m_controlGroupController IsNot value) Then value.Add(Me)
            End If
            m_controlGroupController = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows Margin only to attach a DefaultValue of 0,0,0,0, so the designer treats a zero
    ''' margin as the default; reads and writes go straight to the base.
    ''' </summary>
    <DefaultValue(GetType(Padding), C_DefaultMargin)>
    Public Shadows Property Margin As Padding
        Get
            Return MyBase.Margin
        End Get
        Set(value As Padding)
            MyBase.Margin = value
        End Set
    End Property

    Private m_labelMode As Boolean = False
    <Browsable(False)>
    <ParenthesizePropertyName(True)>
    <DefaultValue(GetType(Boolean), "false")>
    Public Property LabelMode As Boolean Implements UcLabelModeInterface.LabelMode
        Get
            Return m_labelMode
        End Get
        Set(ByVal value As Boolean)
            ' Without AutoLinkModule the new value is not even stored, so the getter keeps
            ' returning the previous value.
            If Not AutoLinkModule Then Exit Property
            m_labelMode = value
            GlobalFunctions.SuspendRedraw(Me)
            For Each itm As BackstageViewItemBase In Me.Items
                If TypeOf itm Is DevExpress.XtraBars.Ribbon.BackstageViewTabItem Then
                    Dim viewTab As BackstageViewTabItem = CType(itm, BackstageViewTabItem)
                    ' Only the first child of each tab's content control is checked; a module
                    ' placed second or nested deeper is not switched.
                    If viewTab.ContentControl IsNot Nothing AndAlso viewTab.ContentControl.HasChildren AndAlso TypeOf viewTab.ContentControl.Controls.Item(0) Is UcBaseFunctionkeysDevX Then
                        CType(viewTab.ContentControl.Controls.Item(0), UcBaseFunctionkeysDevX).LabelMode = m_labelMode
                    End If
                End If
            Next
            GlobalFunctions.ResumeRedraw(Me)
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Builds Padding(0,0,0,0) from the four comma-separated parts of C_DefaultMargin, taken as
        ' left, top, right and bottom in that order.
        Margin = New Padding(CInt(C_DefaultMargin.Split(Chr(44))(0)), CInt(C_DefaultMargin.Split(Chr(44))(1)), CInt(C_DefaultMargin.Split(Chr(44))(2)), CInt(C_DefaultMargin.Split(Chr(44))(3)))
        ' Only the first instance gets here. The skin is set to the DevExpress skin, then the
        ' style captured beforehand from the default look and feel is applied.
        If m_BarAndDockingController Is Nothing Then
            m_BarAndDockingController = New DevExpress.XtraBars.BarAndDockingController
            Dim style As DevExpress.LookAndFeel.LookAndFeelStyle = DevExpress.LookAndFeel.UserLookAndFeel.Default.Style
            m_BarAndDockingController.LookAndFeel.SetSkinStyle(DevExpress.LookAndFeel.SkinStyle.DevExpress)
            m_BarAndDockingController.LookAndFeel.SetStyle(style, False, False)
        End If
        Me.Controller = m_BarAndDockingController
    End Sub

    Private Sub InitializeComponent()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Hooks each BackstageViewClientControl added to this control. The add and remove handlers are
    ''' attached in design mode too, so tab captions follow modules there as well. Validation is
    ''' wired only at run time, with EnablePreventFocusChange, so a cancelled Validating keeps focus
    ''' inside that client control.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
        If AutoLinkModule Then
            If TypeOf e.Control Is BackstageViewClientControl Then
                Dim register As BackstageViewClientControl = CType(e.Control, BackstageViewClientControl)
                AddHandler register.ControlAdded, AddressOf BackstageViewClientControl_ControlAdded
                AddHandler register.ControlRemoved, AddressOf BackstageViewClientControl_ControlRemoved
                If Not GlobalFunctions.IsDesignMode Then
                    AddHandler register.Validating, AddressOf BackstageViewClientControl_Validating
                    register.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
                End If
            End If
        End If
        MyBase.OnControlAdded(e)
    End Sub

    ''' <summary>
    ''' When a module is added to a tab's client control, the tab whose ContentControl is that
    ''' client control takes the module's CaptionImage. It also takes the module's Caption unless
    ''' that Caption is empty. Example: a module captioned Orders gives its tab the caption Orders;
    ''' with an empty Caption the tab keeps its own text but still gets the image.
    ''' </summary>
    Private Sub BackstageViewClientControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs)
        If AutoLinkModule Then
            If TypeOf e.Control Is UcBaseFunctionkeysDevX Then
                Dim register As UcBaseFunctionkeysDevX = CType(e.Control, UcBaseFunctionkeysDevX)
                ' Y soms staat dit??!
                register.Anchor = System.Windows.Forms.AnchorStyles.None
                AddHandler register._CloseUserControl, AddressOf UcBaseFunctionkeysDevX__CloseUserControl
                For Each itm As BackstageViewItemBase In Me.Items
                    If TypeOf itm Is BackstageViewTabItem AndAlso CType(itm, BackstageViewTabItem).ContentControl Is sender Then
                        Dim tabItem As BackstageViewTabItem = CType(itm, BackstageViewTabItem)
                        tabItem.Glyph = register.CaptionImage
                        If register.Caption = "" Then Exit For
                        tabItem.Caption = register.Caption
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverses the added handler. It unhooks the close relay, clears the owning tab's image and
    ''' resets its caption to the item Name, even if that caption was set by hand before the module
    ''' arrived.
    ''' </summary>
    Private Sub BackstageViewClientControl_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs)
        If AutoLinkModule Then
            If TypeOf e.Control Is UcBaseFunctionkeysDevX Then
                Dim register As UcBaseFunctionkeysDevX = CType(e.Control, UcBaseFunctionkeysDevX)
                RemoveHandler register._CloseUserControl, AddressOf UcBaseFunctionkeysDevX__CloseUserControl
                For Each itm As BackstageViewItemBase In Me.Items
                    If TypeOf itm Is BackstageViewTabItem AndAlso CType(itm, BackstageViewTabItem).ContentControl Is sender Then
                        Dim tabItem As BackstageViewTabItem = CType(itm, BackstageViewTabItem)
                        tabItem.Glyph = Nothing
                        tabItem.Caption = itm.Name
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels when the first child module reports AllowClose False. Together with
    ''' EnablePreventFocusChange, this keeps focus in that tab.
    ''' </summary>
    Private Sub BackstageViewClientControl_Validating(ByVal sender As Object, ByVal e As CancelEventArgs)
        If AutoLinkModule Then
            Dim clientControl As BackstageViewClientControl = CType(sender, BackstageViewClientControl)
            If clientControl.HasChildren AndAlso TypeOf clientControl.Controls.Item(0) Is UcBaseFunctionkeysDevX Then
                Dim ucBase As UcBaseFunctionkeysDevX = CType(clientControl.Controls.Item(0), UcBaseFunctionkeysDevX)
                e.Cancel = Not ucBase.AllowClose
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forwards the module's request unchanged to CloseUserControl subscribers; this control closes
    ''' nothing itself.
    ''' </summary>
    Private Sub UcBaseFunctionkeysDevX__CloseUserControl(ByRef control As UcBaseFunctionkeysDevX)
        RaiseEvent CloseUserControl(control)
    End Sub

    ''' <summary>
    ''' Focus moves before the base handles the parent change. SetTabFocus does nothing in design
    ''' mode or when the selected tab has no content.
    ''' </summary>
    Protected Overrides Sub OnParentChanged(ByVal e As System.EventArgs)
        SetTabFocus(Me.SelectedTab)
        MyBase.OnParentChanged(e)
    End Sub

    ''' <summary>
    ''' The base runs first, so SelectedTab already holds the new tab when focus is moved.
    ''' </summary>
    Protected Overrides Sub OnSelectedTabChanged(item As BackstageViewTabItem)
        MyBase.OnSelectedTabChanged(item)
        SetTabFocus(Me.SelectedTab)
    End Sub

    ''' <summary>
    ''' Puts keyboard focus inside the tab's content. It uses the module's LastActiveEditor when
    ''' GlobalFunctions.GetNextUcBaseFunctionkeysDevX returns a module that has one. Otherwise it
    ''' uses the control SelectNextControlEx finds, and failing that it selects the first child.
    ''' Afterwards, if the first child is a module, its Shown(False) is called.
    ''' </summary>
    Private Sub SetTabFocus(tab As BackstageViewTabItem)
        If Not GlobalFunctions.IsDesignMode Then
            ' A missing tab or content control makes this condition Nothing, which If treats as
            ' False. HasChildren also guarantees that Controls(0) below exists.
            If tab?.ContentControl?.HasChildren Then
                Dim ucBase As UcBaseFunctionkeysDevX = GlobalFunctions.GetNextUcBaseFunctionkeysDevX(tab.ContentControl, True)
                If ucBase?.LastActiveEditor IsNot Nothing Then
                    ucBase.LastActiveEditor.Focus()
                Else
                    If Not GlobalFunctions.SelectNextControlEx(tab.ContentControl, True, True) Then
                        tab.ContentControl.Controls(0).Select()
                    End If
                End If
                If TypeOf tab.ContentControl.Controls(0) Is UcBaseFunctionkeysDevX Then
                    DirectCast(tab.ContentControl.Controls(0), UcBaseFunctionkeysDevX).Shown(False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raises SelectedTabChanging only when the click lands on a tab item other than the selected
    ''' one, with PrevPage as the current tab and Page as the clicked tab. If a handler sets Cancel,
    ''' the base mouse handling is skipped entirely, so the selection stays put.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim vi As BackstageViewItemViewInfo = GetViewInfo().GetItemByPoint(e.Location)
        Dim cancel As Boolean = False
        If vi IsNot Nothing AndAlso TypeOf vi.Item Is DevExpress.XtraBars.Ribbon.BackstageViewTabItem AndAlso CType(vi.Item, BackstageViewTabItem) IsNot Me.SelectedTab Then
            Dim i As New BackstageViewTabItemChangingEventArgs(Me.SelectedTab, CType(vi.Item, BackstageViewTabItem))
            RaiseEvent SelectedTabChanging(Me, i)
            cancel = i.Cancel
        End If
        If Not cancel Then
            ' Anders crasht het als je naar een enabled=false item clicked (selecteerd).
            ForceMouseDownThroat(e)
        End If
    End Sub

    ''' <summary>
    ''' Calls the base OnMouseDown and, when it throws, waits 100 ms and tries again. retryCount
    ''' runs from 0 to 5, so there are at most six attempts; after the sixth failure the exception
    ''' is dropped and the click has no effect.
    ''' </summary>
    Private Sub ForceMouseDownThroat(e As System.Windows.Forms.MouseEventArgs, Optional retryCount As Integer = 0)
        Try
            MyBase.OnMouseDown(e)
        Catch ex As Exception
            System.Threading.Thread.Sleep(100)
            If retryCount < 5 Then
                ForceMouseDownThroat(e, retryCount + 1)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Base validation runs first. Then each tab's content is validated in turn; the first tab
    ''' whose ValidateChildren fails cancels validation for the whole control, and later tabs are
    ''' not checked.
    ''' </summary>
    Protected Overrides Sub OnValidating(e As CancelEventArgs)
        MyBase.OnValidating(e)
        For Each itm As BackstageViewItemBase In Me.Items
            If TypeOf itm Is BackstageViewTabItem Then
                Dim tabItem As BackstageViewTabItem = CType(itm, BackstageViewTabItem)
                If tabItem.ContentControl IsNot Nothing Then
                    If Not tabItem.ContentControl.ValidateChildren Then
                        e.Cancel = True
                        Exit For
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Cancelable arguments passed to SelectedTabChanging; OnMouseDown reads Cancel after the event
    ''' returns.
    ''' </summary>
    Public Class BackstageViewTabItemChangingEventArgs
        Inherits BackstageViewTabItemChangedEventArgs

        Public Sub New(ByVal prevPage As BackstageViewTabItem, ByVal page As BackstageViewTabItem)
            MyBase.New(prevPage, page)
        End Sub
        Private _Cancel As Boolean
        Public Property Cancel() As Boolean
            Get
                Return Me._Cancel
            End Get
            Set(ByVal value As Boolean)
                Me._Cancel = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries the tab being left (PrevPage) and the tab being entered (Page); both are fixed at
    ''' construction.
    ''' </summary>
    Public Class BackstageViewTabItemChangedEventArgs
        Inherits System.EventArgs

        Public Sub New(ByVal prevPage As BackstageViewTabItem, ByVal page As BackstageViewTabItem)
            Me._PrevPage = prevPage
            Me._Page = page
        End Sub
        Private _Page As BackstageViewTabItem
        Public ReadOnly Property Page() As BackstageViewTabItem
            Get
                Return Me._Page
            End Get
        End Property
        Private _PrevPage As BackstageViewTabItem
        Public ReadOnly Property PrevPage() As BackstageViewTabItem
            Get
                Return Me._PrevPage
            End Get
        End Property
    End Class

End Class
End Namespace
