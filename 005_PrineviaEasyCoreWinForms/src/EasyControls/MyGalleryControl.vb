' Extends the DevExpress gallery control so items can be reordered by dragging one onto another,
' and so a plain left click raises its own GalleryItemClicked event. A left press records the
' point and the item under it, and moving beyond the system drag size starts a Move drag carrying
' that item. OnDragOver accepts only GalleryItem data over an item and builds a cursor from the
' dragged image, while OnDragDrop moves the item to the target's index and raises
' ItemOrderChanged. The m_Dragged flag links the drop to the next mouse-up so the drop is not also
' reported as a click.
Imports System.ComponentModel
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.Data.Helpers
Imports DevExpress.XtraBars.Ribbon.Gallery
Imports DevExpress.Utils
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls

    ''' <summary>
    ''' Gallery whose items are reordered by dropping one item onto another. OnMouseUp raises
    ''' GalleryItemClicked for the left button unless a drop has just reordered items.
    ''' </summary>
    <ToolboxItem(True)> _
    <ToolboxBitmap(GetType(DevExpress.XtraBars.Ribbon.GalleryControl))> _
    Public Class GalleryControl
        Inherits DevExpress.XtraBars.Ribbon.GalleryControl

        ''' <summary>
        ''' Cache for the drag cursor: the cursor plus the image and gallery image size it was built
        ''' from, so OnDragOver rebuilds it only when one of them changes.
        ''' </summary>
        Private m_DragCursor As Cursor
        Private m_DragCursorImage As Image = Nothing
        Private m_DragCursorSize As Size = Size.Empty
        ''' <summary>
        ''' Frees the icon handle returned by Bitmap.GetHicon; it is called before the cached cursor
        ''' is disposed and replaced.
        ''' </summary>
        Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean
        ''' <summary>
        ''' Set by OnDragDrop and cleared by OnMouseUp; while set, the next mouse-up does not raise
        ''' GalleryItemClicked.
        ''' </summary>
        Private m_Dragged As Boolean = False

        Public Event ItemOrderChanged()
        Public Delegate Sub GalleryItemClickedEventHandler(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs)
        Public Event GalleryItemClicked As GalleryItemClickedEventHandler


        Private m_controlGroupController As ucControlGroupController = Nothing
        <ParenthesizePropertyName(True)> _
        Public Property ControlGroupController() As ucControlGroupController
            Get
                Return Me.m_controlGroupController
            End Get
            Set(ByVal value As ucControlGroupController)
                ' Remove is called on the controller held at that moment when it is cleared or
                ' replaced. A new controller gets Add before it is stored.
                If value Is Nothing Then
                    If Me.m_controlGroupController IsNot Nothing Then
                        Me.m_controlGroupController.Remove(Me)
                    End If
                Else
                    If Me.m_controlGroupController IsNot Nothing AndAlso Me.m_controlGroupController IsNot value Then
                        Me.m_controlGroupController.Remove(Me)
                    End If
                    If Me.m_controlGroupController IsNot value Then value.Add(Me)
                End If
                Me.m_controlGroupController = value
            End Set
        End Property

        ''' <summary>
        ''' During a Move drag the cursor made from the dragged item's image replaces the default
        ''' drag cursors; for any other effect the defaults and the control's default cursor come
        ''' back.
        ''' </summary>
        Private Sub MyGalleryControl_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback
            If (e.Effect = DragDropEffects.Move) Then
                e.UseDefaultCursors = False
                Cursor = m_DragCursor
            Else
                e.UseDefaultCursors = True
                Cursor = DefaultCursor
            End If
        End Sub

        Public Sub New()
            AllowDrop = True
        End Sub

        ''' <summary>
        ''' Supplies the gallery subclass whose view info exposes hit-testing; the casts in
        ''' MyGallery and GalleryInfo depend on this override.
        ''' </summary>
        Protected Overrides Function CreateGallery() As DevExpress.XtraBars.Ribbon.Gallery.GalleryControlGallery
            Return New MyGalleryControlGallery(Me)
        End Function

        Public ReadOnly Property MyGallery() As MyGalleryControlGallery
            Get
                Return CType(Gallery, MyGalleryControlGallery)
            End Get
        End Property

        Public ReadOnly Property GalleryInfo() As MyGalleryControlGalleryViewInfo
            Get
                Return CType(MyGallery.GalleryInfo, MyGalleryControlGalleryViewInfo)
            End Get
        End Property

        ''' <summary>
        ''' Sentinel meaning no left press is pending, placed far outside any client area so it is
        ''' not expected to match a real mouse location.
        ''' </summary>
        Private Shared InvalidPoint As New Point(-10000, -10000)
        Private downPoint As Point = InvalidPoint
        Private selectedItem As GalleryItem = Nothing

        ''' <summary>
        ''' Only the left button arms a drag: the press point and the item under it are stored, and
        ''' the item is Nothing when the press lands off every item.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
            downPoint = e.Location
            Dim phi As RibbonHitInfo = GalleryInfo.CalcGalleryHitInfo(e.Location)
            selectedItem = phi.GalleryItem
        End Sub

        ''' <summary>
        ''' Raises GalleryItemClicked for a left release unless a drop just ran; the item is the one
        ''' hit at press time, which can be Nothing. m_Dragged and downPoint are reset in every
        ''' case.
        ''' </summary>
        Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
            downPoint = InvalidPoint
            If Not m_Dragged AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
                RaiseEvent GalleryItemClicked(Me, New GalleryItemClickEventArgs(Nothing, Gallery, selectedItem))
            End If
            m_Dragged = False
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>
        ''' Starts a drag once the pointer has moved more than SystemInformation.DragSize on either
        ''' axis since a left press over an item; with a 4x4 drag size, moving from (10,10) to
        ''' (15,10) starts it and (13,12) does not.
        ''' </summary>
        Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseMove(e)
            If downPoint = InvalidPoint OrElse selectedItem Is Nothing Then Exit Sub
            If (Math.Abs(e.Location.X - downPoint.X) > SystemInformation.DragSize.Width) OrElse _
               (Math.Abs(e.Location.Y - downPoint.Y) > SystemInformation.DragSize.Height) Then

                If AllowDrop Then
                    ' DoDragDrop returns only when the drag ends; resetting downPoint afterwards
                    ' stops further moves from starting a second drag until the next press.
                    DoDragDrop(selectedItem, DragDropEffects.Move)
                    downPoint = InvalidPoint
                End If
            End If
        End Sub

        ''' <summary>
        ''' Returns the object of the first format in the drag data that is a GalleryItem, or
        ''' Nothing when none is, so callers reject drags of other data.
        ''' </summary>
        Protected Function GetDragItem(ByVal e As DragEventArgs) As GalleryItem
            Dim arrFormats() As String
            Dim i As Integer
            Dim gi As GalleryItem

            arrFormats = e.Data.GetFormats()
            For i = 0 To arrFormats.Length - 1
                If TypeOf e.Data.GetData(arrFormats(i)) Is GalleryItem Then
                    gi = CType(e.Data.GetData(arrFormats(i)), GalleryItem)
                    Return gi
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The drop position arrives in screen coordinates and is converted to client coordinates
        ''' for the hit test; Move is allowed only when the data holds a GalleryItem and the pointer
        ''' is over an item, otherwise the effect is None.
        ''' </summary>
        Protected Overrides Sub OnDragOver(ByVal e As System.Windows.Forms.DragEventArgs)
            MyBase.OnDragOver(e)
            Dim gi As GalleryItem = GetDragItem(e)
            If gi Is Nothing Then
                e.Effect = DragDropEffects.None
                Exit Sub
            End If
            Dim hi As RibbonHitInfo = GalleryInfo.CalcGalleryHitInfo(PointToClient(New Point(e.X, e.Y)))
            If hi.GalleryItem Is Nothing Then
                e.Effect = DragDropEffects.None
                Exit Sub
            End If
            e.Effect = DragDropEffects.Move

            ' Rebuilds the cursor when none exists yet, the dragged item's image differs from the
            ' cached one, or the gallery image size has changed; the old handle is destroyed first
            ' and the scaled bitmap is disposed once the icon has been created from it.
            If m_DragCursor Is Nothing OrElse m_DragCursorImage IsNot gi.Image OrElse m_DragCursorSize <> MyGallery.ImageSize Then
                If m_DragCursor IsNot Nothing Then
                    DestroyIcon(m_DragCursor.Handle)
                    m_DragCursor.Dispose()
                End If
                Using scaledBmp As Bitmap = ScaleBitmap(CType(gi.Image, Bitmap), MyGallery.ImageSize.Width, MyGallery.ImageSize.Height, True, False)
                    m_DragCursor = New Cursor(scaledBmp.GetHicon())
                End Using
                m_DragCursorImage = gi.Image
                m_DragCursorSize = MyGallery.ImageSize
            End If

        End Sub

        ''' <summary>
        ''' Moves the dragged item to the position of the item it was dropped on; dropping on empty
        ''' space or on the item itself changes nothing.
        ''' </summary>
        Protected Overrides Sub OnDragDrop(ByVal e As System.Windows.Forms.DragEventArgs)
            MyBase.OnDragDrop(e)

            Me.Cursor = DefaultCursor
            Dim gi As GalleryItem = GetDragItem(e)
            If gi Is Nothing Then Exit Sub
            Dim mp As Point = PointToClient(New Point(e.X, e.Y))
            Dim hi As RibbonHitInfo = GalleryInfo.CalcGalleryHitInfo(mp)
            If hi.GalleryItem Is Nothing OrElse hi.GalleryItem Is gi Then Exit Sub
            ' The index is read before the removal. In one group, dropping the item at 1 onto the
            ' item at 4 gives index 4; after removal the target sits at 3, so the item lands just
            ' after it. Dropping 4 onto 1 inserts at 1, just before it.
            Dim targetIndex As Integer = hi.GalleryItem.GalleryGroup.Items.IndexOf(hi.GalleryItem)
            gi.GalleryGroup.Items.Remove(gi)

            hi.GalleryItem.GalleryGroup.Items.Insert(targetIndex, gi)
            ' m_Dragged is set before the synthetic left mouse-up, so that call resets the drag
            ' state without raising GalleryItemClicked; selectedItem is then cleared so a later
            ' move cannot start a drag from a stale item.
            m_Dragged = True
            RaiseEvent ItemOrderChanged()
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, mp.X, mp.Y, 0))
            selectedItem = Nothing
            Me.Refresh()
        End Sub

        Private Function GetDragCursor(ByVal dragbmp As Bitmap, ByVal mouseLocation As Point) As Cursor
            Dim dragImage As Image = SetImageOpacity(dragbmp, 0.95F)

            Dim bmp As New Bitmap(dragbmp.Width * 2, dragbmp.Height * 2)
            Dim mouseToDragBmpX As Integer = mouseLocation.X
            Dim mouseToDragBmpY As Integer = mouseLocation.Y
            Dim bmpptx As Integer = dragbmp.Width + mouseToDragBmpX * -1
            Dim bmppty As Integer = dragbmp.Height + mouseToDragBmpY * -1

            Dim g As Graphics = Graphics.FromImage(bmp)
            g.DrawImageUnscaled(dragImage, bmpptx, bmppty)

            Cursors.Hand.Draw(g, New Rectangle(bmpptx + mouseToDragBmpX, bmppty + mouseToDragBmpY, 32, 32))

            Return New Cursor(bmp.GetHicon)
        End Function

        Private Function SetImageOpacity(ByVal image As Image, ByVal opacity As Single) As Image
            Try
                'create a Bitmap the size of the image provided  
                Dim bmp As New Bitmap(image.Width, image.Height)

                'create a graphics object from the image  
                Using gfx As Graphics = Graphics.FromImage(bmp)

                    'create a color matrix object  
                    Dim matrix As New ColorMatrix()

                    'set the opacity  
                    matrix.Matrix33 = opacity

                    'create image attributes  
                    Dim attributes As New ImageAttributes()

                    'set the color(opacity) of the image  
                    attributes.SetColorMatrix(matrix, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)

                    'now draw the image  
                    gfx.DrawImage(image, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, image.Width, image.Height, _
                    GraphicsUnit.Pixel, attributes)
                End Using

                Return bmp
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' With keepProportions True and zoomInside False, as OnDragOver calls it, the smaller of
        ''' the two scale factors is applied to both sides so the result fits inside width by
        ''' height.
        ''' </summary>
        Private Function ScaleBitmap(ByVal bmp As Bitmap, ByVal width As Integer, ByVal height As Integer, ByVal keepProportions As Boolean, ByVal zoomInside As Boolean) As Bitmap
            Dim scaledBmp As Bitmap = Nothing
            ' Construct scaled bitmap
            Dim scaleX As Double = CDbl(width) / CDbl(bmp.Width)
            Dim scaleY As Double = CDbl(height) / CDbl(bmp.Height)
            Dim realWidth As Integer, realHeight As Integer
            If keepProportions Then
                If zoomInside Then
                    If scaleX > scaleY Then
                        realWidth = CInt(scaleX * bmp.Width)
                        realHeight = CInt(scaleX * bmp.Height)
                    Else
                        realWidth = CInt(scaleY * bmp.Width)
                        realHeight = CInt(scaleY * bmp.Height)
                    End If
                    Dim zoomBmp As New Bitmap(width, height)
                Else
                    ' Example: a 200x100 image into 64x64 gives scaleX 0.32 and scaleY 0.64;
                    ' scaleX is smaller, so the result is 64x32.
                    If scaleX < scaleY Then
                        realWidth = CInt(scaleX * bmp.Width)
                        realHeight = CInt(scaleX * bmp.Height)
                    Else
                        realWidth = CInt(scaleY * bmp.Width)
                        realHeight = CInt(scaleY * bmp.Height)
                    End If
                    scaledBmp = New Bitmap(bmp, realWidth, realHeight)
                End If
            Else
                scaledBmp = New Bitmap(bmp, realWidth, realHeight)
            End If
            Return scaledBmp
        End Function

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            FunctionKeysManager.Instance.ReceivedFocus(Me)
            MyBase.OnGotFocus(e)
        End Sub

    End Class

    ''' <summary>
    ''' Makes the protected CalcHitInfo and GetItemInfo of the DevExpress gallery view info callable
    ''' from GalleryControl, which hit-tests mouse and drag positions through CalcGalleryHitInfo.
    ''' </summary>
    Public Class MyGalleryControlGalleryViewInfo
        Inherits GalleryControlGalleryViewInfo

        Public Sub New(ByVal gallery As GalleryControlGallery)
            MyBase.New(gallery)
        End Sub

        Public Function CalcGalleryHitInfo(ByVal pt As Point) As RibbonHitInfo
            Return CalcHitInfo(pt)
        End Function

        Public Function GetGalleryItemInfo(ByVal item As GalleryItem) As GalleryItemViewInfo
            Return GetItemInfo(item)
        End Function

    End Class

    Public Class MyGalleryControlGallery
        Inherits GalleryControlGallery

        Public Sub New()
        End Sub

        Public Sub New(ByVal galleryControl As DevExpress.XtraBars.Ribbon.GalleryControl)
            MyBase.New(galleryControl)
        End Sub

        Public ReadOnly Property GalleryInfo() As GalleryControlGalleryViewInfo
            Get
                Return MyBase.ViewInfo
            End Get
        End Property

        ''' <summary>
        ''' This override is what makes the gallery's view info a MyGalleryControlGalleryViewInfo,
        ''' which GalleryControl.GalleryInfo casts to.
        ''' </summary>
        Protected Overrides Function CreateViewInfo() As DevExpress.XtraBars.Ribbon.ViewInfo.BaseGalleryViewInfo
            Return New MyGalleryControlGalleryViewInfo(Me)
        End Function

    End Class

End Namespace
