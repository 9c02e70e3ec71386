' A scrollable panel that centres a single child control whenever a child is added, the panel
' resizes or it paints. When a centring step moves the child, fChanged is set and the next paint
' calls Reload, which raises OnResize and clears the flag.
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Namespace EasyControls

    <ToolboxItem(True)> _
    <ToolboxBitmap(GetType(XtraScrollableControl))> _
    Public Class ScrollView
        Inherits ScrollableControl

        Private fChanged As Boolean = False

        <DefaultValue(False)> _
        Public Overloads Property TabStop As Boolean
            Get
                Return MyBase.TabStop
            End Get
            Set(value As Boolean)
                MyBase.TabStop = value
            End Set
        End Property


        Private Sub ScrollView_ControlAdded(sender As Object, e As ControlEventArgs) Handles Me.ControlAdded
            Call PositionChildControl()
        End Sub

        Private Sub ScrollView_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
            Call PositionChildControl()
            If Me.fChanged = True Then Call Me.Reload()
        End Sub

        Private Sub ScrollView_Resize(sender As Object, e As EventArgs) Handles Me.Resize
            Call PositionChildControl()
        End Sub

        ''' <summary>
        ''' Does nothing unless there is exactly one child. Example: a 500x300 client with a 200x100
        ''' child gives Left 150 and Top 100; on an axis where the child is not smaller than the
        ''' client, the offset is 0.
        ''' </summary>
        Private Sub PositionChildControl()
            If Me.Controls.Count <> 1 Then Return
            Dim ctrl As Control = Me.Controls(0)
            Dim intLeft As Integer
            Dim intTop As Integer
            If Me.ClientSize.Width > ctrl.Width Then
                intLeft = CInt(((Me.ClientSize.Width - ctrl.Width) / 2))
            Else
                intLeft = 0
            End If
            If Me.ClientSize.Height > ctrl.Height Then
                intTop = CInt(((Me.ClientSize.Height - ctrl.Height) / 2))
            Else
                intTop = 0
            End If
            ' A child whose Left or Top is negative is not moved on that axis.
            If ctrl.Left >= 0 AndAlso ctrl.Left <> intLeft Then
                ctrl.Left = intLeft
                Me.fChanged = True
            End If
            If ctrl.Top >= 0 AndAlso ctrl.Top <> intTop Then
                ctrl.Top = intTop
                Me.fChanged = True
            End If

        End Sub


        Public Sub Reload()
            Me.OnResize(EventArgs.Empty)
            Me.fChanged = False
        End Sub

        Public Sub New()
            MyBase.New()
            ' TabStop starts as False, matching the DefaultValue on the shadowing property.
            MyBase.TabStop = False
        End Sub

    End Class

End Namespace
