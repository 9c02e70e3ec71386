' Extends the DevExpress tile control with a background image placed by a ContentAlignment and
' with its own background colour, both drawn in OnPaintBackground while the base BackColor is kept
' transparent. Setting ContentImage, ContentImageAlignment or BackColor stores the value and
' repaints at once. The control also joins a ucControlGroupController group, reports focus gains
' to FunctionKeysManager, and registers itself as the active control when it becomes visible and
' enabled at run time.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.ViewInfo
Imports System.Drawing.Drawing2D
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls

    <ToolboxItem(True)> _
    <ToolboxBitmap(GetType(DevExpress.XtraEditors.TileControl))> _
    Public Class TileControl
        Inherits DevExpress.XtraEditors.TileControl

        Private m_controlGroupController As ucControlGroupController = Nothing
        <ParenthesizePropertyName(True)> _
        Public Property ControlGroupController() As ucControlGroupController
            Get
                Return Me.m_controlGroupController
            End Get
            Set(ByVal value As ucControlGroupController)
                If value Is Nothing Then
                    If Me.m_controlGroupController IsNot Nothing Then
                        Me.m_controlGroupController.Remove(Me)
                    End If
                Else
                    ' Assigning a different controller calls Remove on the controller held at
                    ' that moment.
                    If Me.m_controlGroupController IsNot Nothing AndAlso Me.m_controlGroupController IsNot value Then
                        Me.m_controlGroupController.Remove(Me)
                    End If
                    ' Add runs only when the controller changes, so assigning the held controller
                    ' again adds nothing; the field is updated last.
                    If Me.m_controlGroupController IsNot value Then value.Add(Me)
                End If
                Me.m_controlGroupController = value
            End Set
        End Property

        ''' <summary>
        ''' Image drawn at its natural size behind the tiles; Nothing leaves only the background
        ''' colour. The setter calls Refresh so the change shows immediately.
        ''' </summary>
        Private m_contentImage As Image = Nothing
        Public Property ContentImage() As Image
            Get
                Return Me.m_contentImage
            End Get
            Set(ByVal value As Image)
                Me.m_contentImage = value
                Me.Refresh()
            End Set
        End Property

        Private m_contentImageAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property ContentImageAlignment() As ContentAlignment
            Get
                Return Me.m_contentImageAlignment
            End Get
            Set(ByVal value As ContentAlignment)
                Me.m_contentImageAlignment = value
                Me.Refresh()
            End Set
        End Property

        ''' <summary>
        ''' Shadows the base BackColor: the value is kept here and painted by OnPaintBackground,
        ''' while the base property is forced to Transparent during painting. Code holding the
        ''' control as the base type reads and writes the base property instead.
        ''' </summary>
        Private m_backColor As Color = Drawing.Color.Transparent
        Public Shadows Property BackColor() As Color
            Get
                Return Me.m_backColor
            End Get
            Set(ByVal value As Color)
                Me.m_backColor = value
                Me.Refresh()
            End Set
        End Property

        ''' <summary>
        ''' With an image, the offset is chosen from the alignment, the base background is painted
        ''' with a transparent base colour, the stored colour then clears the area unless it is
        ''' Transparent, and the image is drawn last so it stays on top.
        ''' </summary>
        Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
            Dim imgStartPoint As Point
            If Not ContentImage Is Nothing Then
                Select Case ContentImageAlignment
                    Case ContentAlignment.BottomCenter
                        ' Offsets come from the client area's size. With 400x300 and a 100x50
                        ' image, MiddleCenter gives (150,125) and BottomRight gives (300,250). A
                        ' larger image gives negative offsets.
                        imgStartPoint = New Point(CInt(((Me.ClientSize.Width / 2) - (Me.ContentImage.Width / 2))), Me.ClientSize.Height - Me.ContentImage.Height)
                    Case ContentAlignment.BottomLeft
                        imgStartPoint = New Point(0, Me.ClientSize.Height - Me.ContentImage.Height)
                    Case ContentAlignment.BottomRight
                        imgStartPoint = New Point(Me.ClientSize.Width - Me.ContentImage.Width, Me.ClientSize.Height - Me.ContentImage.Height)
                    Case ContentAlignment.MiddleCenter
                        imgStartPoint = New Point(CInt((Me.ClientSize.Width / 2) - (Me.ContentImage.Width / 2)), CInt((Me.ClientSize.Height / 2) - (Me.ContentImage.Height / 2)))
                    Case ContentAlignment.MiddleLeft
                        imgStartPoint = New Point(0, CInt((Me.ClientSize.Height / 2) - Me.ContentImage.Height / 2))
                    Case ContentAlignment.MiddleRight
                        imgStartPoint = New Point(Me.ClientSize.Width - Me.ContentImage.Width, CInt((Me.ClientSize.Height / 2) - (Me.ContentImage.Height / 2)))
                    Case ContentAlignment.TopCenter
                        imgStartPoint = New Point(CInt((Me.ClientSize.Width / 2) - (Me.ContentImage.Width / 2)), 0)
                    Case ContentAlignment.TopLeft
                        imgStartPoint = New Point(0, 0)
                    Case ContentAlignment.TopRight
                        imgStartPoint = New Point(Me.ClientSize.Width - Me.ContentImage.Width, 0)
                End Select
                MyBase.BackColor = Color.Transparent
                MyBase.OnPaintBackground(pevent)
                If m_backColor <> Drawing.Color.Transparent Then
                    pevent.Graphics.Clear(m_backColor)
                End If
                ' The image is drawn unscaled at its own width and height; parts beyond the client
                ' area are clipped.
                pevent.Graphics.DrawImage(Me.ContentImage, New Rectangle(imgStartPoint, New Size(Me.ContentImage.Width, Me.ContentImage.Height)))
            Else
                ' Without an image the area is cleared with the stored colour first and the base
                ' background is painted after it, with the base colour set to Transparent.
                pevent.Graphics.Clear(m_backColor)
                MyBase.BackColor = Color.Transparent
                MyBase.OnPaintBackground(pevent)
            End If
        End Sub

        ''' <summary>
        ''' Tiles do not animate in when the control first shows.
        ''' </summary>
        Public Sub New()
            AnimateArrival = False
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub

        ''' <summary>
        ''' Outside design mode, becoming visible while enabled makes this control the active one in
        ''' FunctionKeysManager, passed as both arguments; hiding changes nothing here. The base
        ''' handler runs afterwards.
        ''' </summary>
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            If Not GlobalFunctions.IsDesignMode() Then
                If Me.Visible AndAlso Me.Enabled Then
                    Components.FunctionKeysManager.Instance.SetActiveControl(Me, Me)
                End If
            End If
            MyBase.OnVisibleChanged(e)
        End Sub

    End Class

End Namespace
