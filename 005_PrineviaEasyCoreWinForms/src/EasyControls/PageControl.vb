' Extends the DevExpress tab control into a borderless, non-selectable page container whose tab
' headers show only in the designer. Tab pages take the control's back colour and zero spacing
' when they are added, and again when the control gets a parent. Page switches are wrapped between
' SuspendRedraw on SelectedPageChanging and ResumeRedraw on Selected. The page selected in the
' designer becomes the default that SetDefault selects again.
Imports DevExpress.XtraTab
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing

Namespace EasyControls
    ''' <summary>
    ''' XtraTabControl control for EasyCore.
    ''' </summary>
    ''' <remarks></remarks>
    <ToolboxItem(True)>
    <ToolboxBitmap(GetType(XtraTabControl))>
    Public Class PageControl
        Inherits DevExpress.XtraTab.XtraTabControl
        Implements UcDefaultInterface

        ''' <summary>
        ''' At run time any assigned value yields False; in the designer False stays False, and both
        ''' True and Default become True.
        ''' </summary>
        Public Overrides Property ShowTabHeader() As DevExpress.Utils.DefaultBoolean
            Get
                Return MyBase.ShowTabHeader
            End Get
            Set(ByVal value As DevExpress.Utils.DefaultBoolean)
                If GlobalFunctions.IsDesignMode Then
                    If (value = DevExpress.Utils.DefaultBoolean.False) Then
                        MyBase.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
                    Else
                        MyBase.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True
                    End If
                Else
                    MyBase.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
                End If
            End Set
        End Property


        Public Sub New()
            ' With Selectable off, the tab control itself does not take focus.
            SetStyle(ControlStyles.Selectable, False)
            Me.PaintStyleName = "Flat"
            Me.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Bottom
            Me.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
            Me.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)

            ' Same rule as the ShowTabHeader setter, applied through MyBase so the constructor
            ' does not depend on the override.
            If GlobalFunctions.IsDesignMode Then
                MyBase.ShowTabHeader = DevExpress.Utils.DefaultBoolean.True
            Else
                MyBase.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
            End If
        End Sub

        Private Sub PageControl_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs) Handles Me.ControlAdded
            ' Pages added later also pick up the current back colour and zero padding and margin,
            ' matching what ParentChanged applies to the existing pages.
            If TypeOf (e.Control) Is XtraTabPage Then
                Dim amXtraTabPage = CType(e.Control, XtraTabPage)
                amXtraTabPage.BackColor = Me.BackColor
                amXtraTabPage.Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)
                amXtraTabPage.Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
            End If
        End Sub

        Private Sub PageControl_ParentChanged(sender As Object, e As EventArgs) Handles Me.ParentChanged
            ' The parent's back colour is copied once when the parent changes; a later change of
            ' the parent's colour is not followed.
            If (Me.Parent IsNot Nothing) AndAlso (TypeOf (Me.Parent) Is Control) Then
                Me.BackColor = Me.Parent.BackColor
                For Each tp In Me.TabPages
                    Dim vTabPage = CType(tp, XtraTabPage)
                    vTabPage.BackColor = Me.BackColor
                Next
            End If
        End Sub

#Region "UcDefaultInterface implementation"
        Private m_defaultValue As Object

        Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
            Get
                Return m_defaultValue
            End Get
            Set(value As Object)
                m_defaultValue = value
            End Set
        End Property

#End Region


        Private Sub PageControl_Selected(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageEventArgs) Handles Me.Selected
            ' Ends the redraw suspension started in PageControl_SelectedPageChanging, so the
            ' switch is repainted only after it completes.
            GlobalFunctions.ResumeRedraw(Me)
        End Sub

        Private Sub PageControl_SelectedPageChanged(sender As Object, e As EventArgs) Handles Me.SelectedPageChanged
            If DesignMode Then
                ' The selection made in the designer becomes the page SetDefault returns to;
                ' run-time changes leave it alone.
                DefaultValue = SelectedTabPage
            End If
        End Sub

        Private Sub PageControl_SelectedPageChanging(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles Me.SelectedPageChanging
            GlobalFunctions.SuspendRedraw(Me)
        End Sub

        Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
            ' DefaultValue is an Object, so it is converted implicitly to a tab page on
            ' assignment.
            Me.SelectedTabPage = DefaultValue
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            Prinevia.EasyCore.WinForms.Components.FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub

    End Class
End Namespace
