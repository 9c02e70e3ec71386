Namespace CustomRepositoryItem
''' <summary>
''' Repository item that paints its cells with one control of ControlType, made on first use.
''' </summary>
Public Class CustomRepositoryItem
    Inherits DevExpress.XtraEditors.Repository.RepositoryItem

    Private m_drawControl As Control

    Public Property ControlType As Type

    Public ReadOnly Property DrawControl As Control
        Get
            If m_drawControl Is Nothing AndAlso ControlType IsNot Nothing Then m_drawControl = CType(Activator.CreateInstance(ControlType), Control)
            Return m_drawControl
        End Get
    End Property
End Class
End Namespace
