' Carries the previous row and column of a grid after a row or column change, plus which of the
' two changed. The properties only store and return values.
Namespace EasyControls
  Public Class C1_RowColChangeEventArgs

    Private m_previousRowHandle As Integer
    Private m_lastCol As DevExpress.XtraGrid.Columns.GridColumn = Nothing
    Private m_changeType As C1_ColumnOrRowChange

    ''' <summary>
    ''' The getter and setter both use the field for the previous row handle.
    ''' </summary>
    Public Property LastRow() As Integer
      Get
        Return m_previousRowHandle
      End Get
      Set(ByVal value As Integer)
        m_previousRowHandle = value
      End Set
    End Property

    Public Property LastCol() As DevExpress.XtraGrid.Columns.GridColumn
      Get
        Return m_lastCol
      End Get
      Set(ByVal value As DevExpress.XtraGrid.Columns.GridColumn)
        m_lastCol = value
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
    ''' This nested enum is a separate type from the one in C1_CancelEventArgs, even though its
    ''' values are the same.
    ''' </summary>
    Enum C1_ColumnOrRowChange

      ColumnChange = 0
      RowChange

    End Enum
  End Class
End Namespace
