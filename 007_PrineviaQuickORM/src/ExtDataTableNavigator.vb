' Walks a DataTable row by row with a recordset-style cursor that can count from zero or from one.
' The move methods shift a single integer pointer. BOF and EOF compare that pointer with the
' positions just before the first row and just after the last. CurrentRow maps the pointer back to
' a zero-based row index and throws when it sits on either of those two positions.
Imports System.Data
Imports System.Runtime.CompilerServices

Public Class ExtDataTableNavigator

  Private fDataTable As DataTable
  ''' <summary>
  ''' Starts at 0, which is the first row in zero-based mode but the BOF position in one-based mode,
  ''' so one-based reading needs a MoveFirst or MoveNext first.
  ''' </summary>
  Private fRowPointer As Integer = 0
  ''' <summary>
  ''' Changing the mode does not shift fRowPointer, so the same pointer value then refers to a
  ''' different row.
  ''' </summary>
  Public Property RowPointerMode As ExtRowPointerMode = ExtRowPointerMode.ZeroBased

  Public Sub New(dataTable As DataTable)
    fDataTable = dataTable
  End Sub

  Public Sub MoveFirst()
    If Me.RowPointerMode = ExtRowPointerMode.ZeroBased Then
      fRowPointer = 0
    Else
      fRowPointer = 1
    End If
  End Sub

  ''' <summary>
  ''' On an empty table this lands on the BOF position (-1 or 0), so BOF and EOF are then both true.
  ''' </summary>
  Public Sub MoveLast()
    If Me.RowPointerMode = ExtRowPointerMode.ZeroBased Then
      fRowPointer = fDataTable.Rows.Count - 1
    Else
      fRowPointer = fDataTable.Rows.Count
    End If
  End Sub

  ''' <summary>
  ''' Calls made at EOF leave the pointer there, so a loop that runs until EOF stops right after the
  ''' last row.
  ''' </summary>
  Public Sub MoveNext()
    If Me.RowPointerMode = ExtRowPointerMode.ZeroBased Then
      ' EOF occurs when current row > last row
      If fRowPointer < fDataTable.Rows.Count Then
        fRowPointer += 1
      End If
    Else
      ' EOF occurs when current row > last row
      If fRowPointer < fDataTable.Rows.Count + 1 Then
        fRowPointer += 1
      End If
    End If
  End Sub

  Public Sub MovePrevious()
    ' This stops at the position before the first row: -1 in zero-based mode, 0 in one-based mode.
    If fRowPointer > If(Me.RowPointerMode = ExtRowPointerMode.ZeroBased, -1, 0) Then
      fRowPointer -= 1
    End If
  End Sub

  Public ReadOnly Property BOF As Boolean
    Get
      Return (fRowPointer = If(Me.RowPointerMode = ExtRowPointerMode.ZeroBased, -1, 0))
    End Get
  End Property

  Public ReadOnly Property CurrentRow As DataRow
    Get
      If Me.RowPointerMode = ExtRowPointerMode.ZeroBased Then
        ' Both the BOF position (-1) and the EOF position (Count) fall outside this range, so
        ' reading at either one throws.
        If fRowPointer < 0 Or fRowPointer > fDataTable.Rows.Count - 1 Then
          Throw New ExtDataSetException(ExtDataSetExceptionCode.RowPointerOutOfRange,
                                        "Row pointer out of range.")
        End If
        Return fDataTable.Rows(fRowPointer)
      Else
        If fRowPointer < 1 Or fRowPointer > fDataTable.Rows.Count Then
          Throw New ExtDataSetException(ExtDataSetExceptionCode.RowPointerOutOfRange,
                                        "Row pointer out of range.")
        End If
        ' In one-based mode, pointer 1 maps to Rows(0).
        Return fDataTable.Rows(fRowPointer - 1)
      End If
    End Get
  End Property

  Public ReadOnly Property EOF As Boolean
    Get
      ' An empty table always reports EOF. With 3 rows, EOF is pointer 3 in zero-based mode and 4
      ' in one-based mode.
      If fDataTable.Rows.Count = 0 Then Return True
      If Me.RowPointerMode = ExtRowPointerMode.ZeroBased Then
        Return (fRowPointer = fDataTable.Rows.Count)
      Else
        Return (fRowPointer = fDataTable.Rows.Count + 1)
      End If
    End Get
  End Property

  ''' <summary>
  ''' Reads index 0 directly, ignoring both the pointer and the mode.
  ''' </summary>
  Public ReadOnly Property FirstRow As DataRow
    Get
      Return fDataTable.Rows(0)
    End Get
  End Property

  Public ReadOnly Property IsEmpty As Boolean
    Get
      ' Unlike the other members, this one tolerates a Nothing table.
      If fDataTable Is Nothing Then Return True
      If fDataTable.Rows.Count = 0 Then Return True
      Return False
    End Get
  End Property

  ''' <summary>
  ''' Behaves the same as CurrentRow, including its out-of-range exception.
  ''' </summary>
  Public ReadOnly Property Row As DataRow
    Get
      Return Me.CurrentRow
    End Get
  End Property

  Public ReadOnly Property RowCount As Integer
    Get
      Return fDataTable.Rows.Count
    End Get
  End Property

  Public ReadOnly Property Rows As DataRowCollection
    Get
      Return fDataTable.Rows
    End Get
  End Property

  Public ReadOnly Property Table As DataTable
    Get
      Return fDataTable
    End Get
  End Property


End Class
