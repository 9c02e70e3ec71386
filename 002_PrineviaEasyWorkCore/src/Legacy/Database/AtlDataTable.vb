'-----------------------------------------------------------------------
' <summary>
'   Contains the class that implements the Adoset/Datatable based
'   recordset functionality
' </summary>
'-----------------------------------------------------------------------
Imports System.Data.Common

Namespace Legacy.Database

#Region "AtlDataTable"
    Public Class AtlDataTable
        Inherits DataTable

#Region "Private Member Variables"

        Private iRowPointer As Integer

#End Region

#Region "Constructor"

#End Region

#Region "Public Methods"

        Public Function Find(ByVal key As Object) As DataRow
            ' zet de key op Unique 
            Me.Columns(0).Unique = True
            If Me.PrimaryKey.Length = 0 Then Me.PrimaryKey = New DataColumn() {Me.Columns(0)}

            ' Zoek de datarow
            Dim row As DataRow = Me.Rows.Find(key)
            If row IsNot Nothing Then
                ' Als gevonden, dan deze positioneren
                MoveFirst()
                While Not EOF()
                    If ((row Is Me.Rows(iRowPointer - 1))) Then
                        Exit While
                    Else
                        MoveNext()
                    End If
                End While
            End If

            Return row
        End Function

        Public Function Row() As DataRow
            ' If no Records are visible in the Datatable then return Nothing
            If Rows.Count <= 0 Then
                Return Nothing
            Else
                ' Als de iRowPointer op een niet bestaande geldige row (EOF of BOF) staat, dan error
                If iRowPointer = 0 Then
                    Throw New Exception("Error: Recordpointer is set on non-existing row or eof or bof is True")
                End If

                ' Als de iRowPointer op een niet bestaande geldige row (EOF of BOF) staat, dan error
                If iRowPointer = Me.Rows.Count + 1 Then
                    Throw New Exception("Error: Recordpointer is set on non-existing row or eof or bof is True")
                End If

                Return Rows(iRowPointer - 1)
            End If

        End Function

        Public Sub MoveNext()
            ' Als er geen Rows zijn, dan valt er niets te verplaatsen.
            If Rows.Count <= 0 Then
                Throw New System.Exception("Error: Row is not setable. There are no rows existing in the datatable.")
            End If ' End of check if there are no records exists 

            ' Check if the RowPointer actually can be incremented
            ' In this case, the Rowpointer cannot be incremented, because it is at the end of the allowed boundary
            If iRowPointer >= Rows.Count + 1 Then Exit Sub

            ' Else increment the Rowpointer by 1
            iRowPointer += 1

        End Sub

        Public Sub MovePrevious()
            ' If no Records are visible in the Datatable then get out of this sub earlier
            If Rows.Count <= 0 Then
                Throw New System.Exception("Error: Row is not setable. There are no rows existing in the datatable.")
            End If ' End of check if there are no records exists 

            ' Check if the RowPointer actually can be decremented
            ' In this case the Rowpointer cannot be decremented, because it is at the beginning of the allowed boundary
            If iRowPointer <= 0 Then Exit Sub

            ' else decrement the Rowpointer by 1
            iRowPointer -= 1
        End Sub

        Public Sub MoveLast()
            ' If no Records are visible in the Datatable then get out of this function
            If Rows.Count <= 0 Then
                Throw New System.Exception("Error: Row is not setable. There are no rows existing in the datatable.")
            Else
                ' If there are records, then set the Rowpointer 
                iRowPointer = Rows.Count
            End If ' End of check if there are no records exists 
        End Sub

        Public Sub MoveFirst()
            ' If no Records are visible in the Datatable then get out of this function
            If Rows.Count <= 0 Then
                Throw New System.Exception("Error: Row is not setable. There are no rows existing in the datatable.")
            Else
                ' If there are records, then set the Rowpointer 
                iRowPointer = 1
            End If ' End of check if there are no records exists 
        End Sub

        Public Function EOF() As Boolean
            ' If no Records are visible in the Datatable then get out of this function
            If Rows.Count <= 0 Then
                Throw New System.Exception("Error: No EOF information available. There are no rows existing in the datatable.")
            End If ' End of check if there are no records exists 

            ' Else there are records
            Return Rows.Count <> 0 AndAlso iRowPointer = Rows.Count + 1
        End Function

        Public Function BOF() As Boolean
            ' If no Records are visible in the Datatable then get out of this function
            If Rows.Count <= 0 Then
                Throw New System.Exception("Error: No EOF information available. There are no rows existing in the datatable.")
            End If ' End of check if there are no records exists 

            ' Else there are records
            Return Rows.Count <> 0 AndAlso iRowPointer = 0
        End Function

        Public Function Count() As Integer
            Return Rows.Count
        End Function

        Public Property RowPointer() As Integer
            Get
                Return iRowPointer
            End Get
            Set(ByVal value As Integer)
                If value <= Count() + 1 AndAlso value >= 0 Then
                    Me.iRowPointer = value
                End If
            End Set
        End Property

#End Region

    End Class
#End Region

End Namespace
