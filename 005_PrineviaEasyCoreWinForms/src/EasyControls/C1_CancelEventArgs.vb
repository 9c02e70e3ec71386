' Carries the details of a grid focus change that a receiver may cancel: the row handles before
' and after, the column now focused, whether a row or a column changed, and a Cancel flag. Every
' member is a plain read/write property over its own field, with no checks or side effects.
Namespace EasyControls
  Public Class C1_CancelEventArgs

    Private m_cancel As Boolean
    Private m_previousRowHandle As Integer
    Private m_currentRowHandle As Integer
    Private m_currentColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private m_changeType As C1_ColumnOrRowChange


    ''' <summary>
    ''' Starts False; a receiver sets it to True to ask that the change be dropped.
    ''' </summary>
    Public Property Cancel() As Boolean
      Get
        Return m_cancel
      End Get
      Set(ByVal value As Boolean)
        m_cancel = value
      End Set
    End Property

    Public Property PreviousRowHandle() As Integer
      Get
        Return m_previousRowHandle
      End Get
      Set(ByVal value As Integer)
        m_previousRowHandle = value
      End Set
    End Property

    Public Property CurrentRowHandle() As Integer
      Get
        Return m_currentRowHandle
      End Get
      Set(ByVal value As Integer)
        m_currentRowHandle = value
      End Set
    End Property

    Public Property CurrentColumn() As DevExpress.XtraGrid.Columns.GridColumn
      Get
        Return m_currentColumn
      End Get
      Set(ByVal value As DevExpress.XtraGrid.Columns.GridColumn)
        m_currentColumn = value
      End Set
    End Property

    Public Property ChangeType() As C1_ColumnOrRowChange
      Get
        Return m_changeType
      End Get
      Set(ByVal value As C1_ColumnOrRowChange)
        m_changeType = value
      End Set
    End Property

    ''' <summary>
    ''' ColumnChange is 0, so a new instance reports ColumnChange until ChangeType is set.
    ''' </summary>
    Enum C1_ColumnOrRowChange

      ColumnChange = 0
      RowChange

    End Enum

  End Class
End Namespace
