' Holds the per-cell state of the custom editor, which the painter reads its edit value from. It
' also reports the height, which lets the host size rows to fit the embedded control.
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.Drawing

Namespace CustomRepositoryItem
Friend Class CustomControlViewInfo
    Inherits DevExpress.XtraEditors.ViewInfo.BaseEditViewInfo
    Implements IHeightAdaptable

    Private Sub New(ByVal Item As DevExpress.XtraEditors.Repository.RepositoryItem)
        MyBase.New(Item)
    End Sub

    ''' <summary>
    ''' With no ControlType, the base editor's minimum height is used. Otherwise the height is
    ''' exactly the DrawControl's current Height, so resizing that control changes the reported row
    ''' height.
    ''' </summary>
    Private Function CalcHeight(ByVal cache As GraphicsCache, ByVal width As Integer) As Integer Implements IHeightAdaptable.CalcHeight
        Dim item As CustomRepositoryItem = TryCast(Me.Item, CustomRepositoryItem)

        If item.ControlType Is Nothing Then
            Return MyBase.CalcMinHeight(cache.Graphics)
        Else
            Return item.DrawControl.Height
        End If
    End Function

    Public Overrides Property EditValue() As Object
        Get
            Return MyBase.EditValue
        End Get
        Set(ByVal value As Object)
            MyBase.EditValue = value
        End Set
    End Property

    Public Overrides ReadOnly Property DisplayText() As String
        Get
            Return MyBase.DisplayText
        End Get
    End Property
End Class
End Namespace
