' A DataTable subclass with a recordset-style cursor. iRowPointer holds a 1-based position, where
' 0 means before the first row and Rows.Count + 1 means past the last row. The Move methods shift
' the pointer, EOF and BOF test the two end positions, and Row returns the row under the pointer.
' Find looks up a row by the first column's value and then walks the cursor onto that row. The
' Move methods, EOF and BOF all throw on an empty table, so callers check Count first.
Namespace Database
    Public Class ALDETOR_DataTable
        Inherits DataTable
        Private iRowPointer As Integer 'Deze pointer staat altijd een nummer te hoog met 1 (dus 1-based)

        ''' <summary>
        ''' Column 0 is made unique and, when the table has no primary key yet, becomes the key, so
        ''' Rows.Find searches on it. Setting Unique throws if column 0 already holds duplicate
        ''' values. When a key was already set, key must match that existing key instead. When a row
        ''' is found, the cursor is scanned from the first row until it points at that same row
        ''' object, so a following Row() returns it. When nothing is found, Nothing is returned and
        ''' the cursor is not moved.
        ''' </summary>
        Function Find(key As Object) As DataRow
            Find = Nothing
            Columns(0).Unique = True
            If PrimaryKey.Length = 0 Then PrimaryKey = New DataColumn() {Columns(0)}

            Find = Rows.Find(key)

            If Not Find Is Nothing Then
                MoveFirst()
                Do While Not Me.EOF
                    ' The comparison is by reference, so it stops exactly on the row object
                    ' returned by Rows.Find.
                    If (Find Is Me.Rows(Me.iRowPointer - 1)) Then
                        Exit Do
                    End If
                    MoveNext()
                Loop
            End If

        End Function

        Public Function Row() As DataRow
            If Rows.Count <= 0 Then
                Row = Nothing
            Else

                ' Positions 0 (BOF) and Count + 1 (EOF) have no row behind them; with 3 rows, only
                ' pointers 1 to 3 are valid, and they map to Rows(0) to Rows(2).
                If iRowPointer = 0 Then Throw New Exception("Error: Recordpointer is set on non-existing row or eof or bof is True")
                If iRowPointer = Rows.Count + 1 Then Throw New Exception("Error: Recordpointer is set on non-existing row or eof or bof is True")
                Row = Rows(iRowPointer - 1)
            End If
        End Function

        Sub MoveNext()
            If Rows.Count <= 0 Then
                Throw New Exception("Error: Row is not setable. There are no rows existing in the datatable.")
            End If

            ' The pointer stops at Count + 1, so calling MoveNext again past the end keeps EOF
            ' True instead of running further.
            If iRowPointer < Rows.Count + 1 Then iRowPointer += 1 'Mag mag in aantal rijen +1 door gezet worden. 
        End Sub
        Sub MovePrevious()
            If Rows.Count <= 0 Then
                Throw New Exception("Error: Row is not setable. There are no rows existing in the datatable.")
            End If
            ' The pointer stops at 0, so BOF stays True after repeated MovePrevious calls.
            If iRowPointer > 0 Then iRowPointer -= 1
        End Sub

        Sub MoveLast()
            If Rows.Count <= 0 Then
                Throw New Exception("Error: Row is not setable. There are no rows existing in the datatable.")
            End If
            ' Count is the last real row in 1-based terms, not the EOF position.
            iRowPointer = Rows.Count
        End Sub

        Sub MoveFirst()
            If Rows.Count <= 0 Then
                Throw New Exception("Error: Row is not setable. There are no rows existing in the datatable.")
            End If
            iRowPointer = 1
        End Sub

        Public Function EOF() As Boolean
            If Rows.Count <= 0 Then
                Throw New Exception("Error: No EOF information available. There are no rows existing in the datatable.")
            End If
            If Rows.Count = 0 Then
                EOF = False
            Else
                ' True only when the pointer sits one past the last row; with 3 rows that is
                ' pointer 4.
                EOF = iRowPointer = Rows.Count + 1
            End If
        End Function

        Public Function BOF() As Boolean
            If Rows.Count <= 0 Then
                Throw New Exception("Error: No EOF information available. There are no rows existing in the datatable.")
            End If
            If Rows.Count = 0 Then
                BOF = False
            Else
                BOF = iRowPointer = 0
            End If
        End Function

        Public Function Count() As Integer
            Return Rows.Count
        End Function

        Public Property RowPointer As Integer
            Get
                RowPointer = iRowPointer
            End Get
            Set(value As Integer)
                ' Values outside 0 to Count + 1 are ignored without an error, so the cursor keeps
                ' its old position.
                If value <= Count() + 1 AndAlso value >= 0 Then 'Mag in aantal rijen +1 zetten (om aan te geven dat het eind is).
                    iRowPointer = value
                End If
            End Set
        End Property
    End Class
End Namespace
