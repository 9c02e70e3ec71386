' Shows a set of images as thumbnails in one gallery group, lets the user add images from files
' and remove checked ones, and opens a clicked image full-size in a modal viewer dialog. Callers
' load the set with SetImages and read it back with GetImages. Adding, removing or reordering sets
' HasChanges, which raises _SelectedImageChanged. When an image has no full-size bitmap,
' _GetLargeImage lets the host supply one by reference before it is shown.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.Gallery

Imports Prinevia.Common
Imports Prinevia.QuickORM

Public Class ucImageSelector
    Inherits UcBaseDevX
    Implements UcDefaultInterface

    ''' <summary>
    ''' Raised with the checked image, or Nothing, when the gallery is filled or cleared, and each
    ''' time HasChanges is set to True.
    ''' </summary>
    Public Event _SelectedImageChanged(ByVal selectedImage As ucImageSelectorImage)
    ''' <summary>
    ''' Raised only when the image to show has no Image bitmap; a handler assigns largeImage, and if
    ''' it stays Nothing no viewer opens.
    ''' </summary>
    Public Event _GetLargeImage(ByVal selectedImage As ucImageSelectorImage, ByRef largeImage As Bitmap)

    Private m_ReadOnly As Boolean = False
    ''' <summary>
    ''' The single group that every item lives in; the constructor puts it in place of any
    ''' designer-made groups, so GetImages and both buttons work on this group alone.
    ''' </summary>
    Private WithEvents m_GalleryGroup As New GalleryItemGroup
    Private _ShowImageOnClick As Boolean = True
    Private m_HasChanges As Boolean = False

    Private m_controlGroupController As ucControlGroupController = Nothing

    Public Property [ReadOnly] As Boolean
        Get
            Return m_ReadOnly
        End Get
        Set(value As Boolean)
            ' Read-only hides the add and remove buttons and turns off dropping, but item clicks
            ' and reordering still work.
            m_ReadOnly = value

            Me.btnAdd.Visible = Not m_ReadOnly
            Me.btnRemove.Visible = Not m_ReadOnly

            Me.GalleryControl1.AllowDrop = Not m_ReadOnly
        End Set
    End Property

    Public Property SelectedImage As ucImageSelectorImage
        Get
            ' If several items are checked, the first one is returned.
            Dim items As List(Of GalleryItem) = Me.GalleryControl1.Gallery.GetCheckedItems
            If items IsNot Nothing AndAlso items.Count > 0 Then
                Return items(0).Value
            Else
                Return Nothing
            End If
        End Get
        Set(value As ucImageSelectorImage)
            ' Matches by GUID, so a different instance with the same GUID selects the item;
            ' Nothing leaves every check as it is, and no event is raised here.
            For Each item As GalleryItem In Me.GalleryControl1.Gallery.GetAllItems
                If value IsNot Nothing Then
                    item.Checked = DirectCast(item.Value, ucImageSelectorImage).GUID = value.GUID
                End If
            Next
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property GroupCaption As String
        Get
            Return m_GalleryGroup.Caption
        End Get
        Set(value As String)
            m_GalleryGroup.Caption = value
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    <ComponentModel.DefaultValue(True)>
    Public Property ShowImageOnClick As Boolean
        Get
            Return _ShowImageOnClick
        End Get
        Set(value As Boolean)
            _ShowImageOnClick = value
        End Set
    End Property
    <System.ComponentModel.ParenthesizePropertyName(True)>
    <ComponentModel.DefaultValue(False)>
    Public Property ShowCheckboxes As Boolean
        Get
            ' True is defined as SingleCheck mode; false switches to SingleRadio with default
            ' drawing, so at most one item is selected either way.
            Return Me.GalleryControl1.Gallery.ItemCheckMode = ItemCheckMode.SingleCheck
        End Get
        Set(value As Boolean)
            If value Then
                Me.GalleryControl1.Gallery.ItemCheckMode = ItemCheckMode.SingleCheck
                Me.GalleryControl1.Gallery.CheckDrawMode = CheckDrawMode.OnlyImage
            Else
                Me.GalleryControl1.Gallery.ItemCheckMode = ItemCheckMode.SingleRadio
                Me.GalleryControl1.Gallery.CheckDrawMode = CheckDrawMode.Default
            End If
        End Set
    End Property

    Public Property HasChanges As Boolean
        Get
            Return m_HasChanges
        End Get
        Private Set(value As Boolean)
            ' Only a change to True raises _SelectedImageChanged; resetting to False stays silent.
            m_HasChanges = value
            If m_HasChanges Then
                RaiseEvent _SelectedImageChanged(SelectedImage)
            End If
        End Set
    End Property

    <System.ComponentModel.ParenthesizePropertyName(True)>
    Public Property ControlGroupController As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(value As ucControlGroupController)
            ' Leaves the old controller before joining the new one; assigning the same controller
            ' again adds nothing, and Nothing only removes this control from the current one.
            If value Is Nothing Then
                If m_controlGroupController IsNot Nothing Then
                    m_controlGroupController.Remove(Me)
                End If
            Else
                If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then
                    m_controlGroupController.Remove(Me)
                End If
                If m_controlGroupController IsNot value Then value.Add(Me)
            End If

            m_controlGroupController = value
        End Set
    End Property

    Public Sub SetImages(images As List(Of ucImageSelectorImage))

        ' A null or empty list clears the gallery; either branch raises _SelectedImageChanged
        ' once, then HasChanges is reset so the loaded set counts as unchanged.
        If images IsNot Nothing AndAlso images.Count > 0 Then
            FillGallery(images)
        Else
            ClearGallery()
        End If

        HasChanges = False
    End Sub

    Public Function GetImages() As List(Of ucImageSelectorImage)
        ' A new list in the current gallery order is built on each call, so drag reordering shows
        ' up in the result; it is never Nothing.
        Dim images As New List(Of ucImageSelectorImage)
        If m_GalleryGroup IsNot Nothing Then
            For Each item As GalleryItem In m_GalleryGroup.Items
                images.Add(DirectCast(item.Value, ucImageSelectorImage))
            Next
        End If

        Return images
    End Function

    Private Sub FillGallery(images As List(Of ucImageSelectorImage))
        ' Clearing first raises the event with Nothing, so a fill produces two events; the second
        ' also carries Nothing because new items start unchecked.
        ClearGallery()

        If images IsNot Nothing Then
            For Each image As ucImageSelectorImage In images
                m_GalleryGroup.Items.Add(ImageSelectorImageToGalleryItem(image))
            Next
        End If

        RaiseEvent _SelectedImageChanged(SelectedImage)
    End Sub

    Private Function ImageSelectorImageToGalleryItem(selectorImage As ucImageSelectorImage) As GalleryItem
        Dim galleryitem As New GalleryItem

        ' A null image gives an empty item with no Value, which GetImages would return as a
        ' Nothing entry.
        If selectorImage IsNot Nothing Then
            galleryitem.Value = selectorImage
            galleryitem.Image = selectorImage.Thumbnail
            galleryitem.Caption = selectorImage.Caption
            galleryitem.Description = selectorImage.Description
            galleryitem.Checked = False
            galleryitem.Enabled = True
            galleryitem.Visible = True
        End If

        Return galleryitem
    End Function

    Private Sub ClearGallery()
        m_GalleryGroup.Items.Clear()

        RaiseEvent _SelectedImageChanged(Nothing)
    End Sub

    Public Sub New()
        InitializeComponent()

        ' The designer's groups are dropped so the gallery holds only m_GalleryGroup, captioned
        ' with the control name until GroupCaption is set.
        Me.GalleryControl1.Gallery.Groups.Clear()
        m_GalleryGroup.Caption = Me.Name
        Me.GalleryControl1.Gallery.Groups.Add(m_GalleryGroup)
    End Sub

    Public Sub ShowSelectedImage()
        Dim currentImage = Me.SelectedImage
        If currentImage IsNot Nothing Then
            ShowImage(currentImage)
        End If
    End Sub

    Private Sub GalleryItemClicked(sensder As Object, e As GalleryItemClickEventArgs) Handles GalleryControl1.GalleryItemClicked
        If e.Item IsNot Nothing Then
            ' Opening on click depends only on ShowImageOnClick, not on ReadOnly.
            If Me.ShowImageOnClick Then
                Dim selectorImage As ucImageSelectorImage = e.Item.Value
                ShowImage(selectorImage)
            End If
        End If
    End Sub

    Private Sub ShowImage(image As ucImageSelectorImage)
        Dim showControl As New UcDocumentViewer
        ' The image's own full bitmap is preferred; the event is the fallback when it is missing.
        Dim showImage As Bitmap = image.Image

        If showImage Is Nothing Then
            RaiseEvent _GetLargeImage(image, showImage)
        End If

        If showImage IsNot Nothing Then
            ' The dialog opens only if the viewer accepts the bitmap, and the form disposes the
            ' viewer control when it closes.
            If showControl.ShowImage(showImage, image.Caption) Then
                Dim showForm As New FrmShowUcFunctionKeys(showControl, FormBorderStyle.Sizable, False, FormStartPosition.CenterParent, False, Nothing)
                showForm.DisposeControlOnFormClosed(True)
                showForm.ShowDialog(GlobalFunctions.GetGlobalParentForm)
            End If
            showImage = Nothing
        End If
        showControl = Nothing
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        Dim selectedItems As List(Of GalleryItem)

        If m_GalleryGroup IsNot Nothing Then
            ' The checked items are collected into a separate list first, so removing them from
            ' Items does not disturb the loop; HasChanges is set only when something was removed.
            selectedItems = m_GalleryGroup.GetCheckedItems
            If selectedItems.Count > 0 Then
                For Each item As GalleryItem In selectedItems
                    m_GalleryGroup.Items.Remove(item)
                Next
                Me.HasChanges = True
            End If
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If Me.OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            If Me.OpenFileDialog1.FileNames IsNot Nothing Then
                For Each filename In Me.OpenFileDialog1.FileNames
                    Try
                        ' Each file gets a new GUID, its full path as description and its file
                        ' name as caption.
                        Dim item As New ucImageSelectorImage
                        item.Image = New System.Drawing.Bitmap(filename)
                        item.Description = filename
                        item.Caption = IO.Path.GetFileName(filename)
                        item.GUID = Guid.NewGuid()
                        m_GalleryGroup.Items.Add(ImageSelectorImageToGalleryItem(item))
                        ' Set after each added file, so selecting three files raises the change
                        ' event three times.
                        Me.HasChanges = True
                    Catch ex As Exception

                    End Try
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Always reads Nothing and ignores assignments; resetting is done through SetDefault.
    ''' </summary>
    Public Property DefaultValue As Object Implements UcDefaultInterface.DefaultValue
        Get
            Return Nothing
        End Get
        Set(value As Object)

        End Set
    End Property

    Public Sub SetDefault() Implements UcDefaultInterface.SetDefault
        ' Clears the gallery and resets HasChanges by way of SetImages.
        SetImages(Nothing)
    End Sub

    Private Sub GalleryControl1_ItemOrderChanged() Handles GalleryControl1.ItemOrderChanged
        ' Reordering counts as a change because GetImages returns the items in gallery order.
        Me.HasChanges = True
    End Sub
End Class
