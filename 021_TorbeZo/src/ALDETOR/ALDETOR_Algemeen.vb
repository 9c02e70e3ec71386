Namespace ALDETOR

Public Class ALDETOR_Algemeen

    ''' <summary>
    ''' Add String + vbcrlf to String
    ''' </summary>
    ''' <param name="pString"></param>
    ''' <param name="pStringToAdd"></param>
    ''' <remarks></remarks>
    Public Shared Sub AddStr(ByRef pString As String, pStringToAdd As String)
        ' ByRef replaces the caller's variable. Each call appends the text and then a CRLF, so
        ' adding "a" and then "b" gives "a" CRLF "b" CRLF.
        pString = pString & pStringToAdd & vbCrLf
    End Sub

    ''' <summary>
    ''' Maakt een GegevensReader op basis van een sql clausule
    ''' </summary>
    ''' <param name="pSql">Sql opdracht</param>
    ''' <param name="pConnection">ALDETOR_DBConnection</param>
    ''' <returns>DataRow</returns>
    ''' <remarks></remarks>
    Public Shared Function BuildDataRow(ByVal pSql As String, Optional ByVal pConnection As ALDETOR_DBConnection = Nothing) As DataRow

        'Data Set
        Dim dataSet As New DataSet

        ' Only the first row of the result is returned. An empty result gives Nothing, so callers
        ' must check for Nothing.
        Try

            Dim Conn As SqlClient.SqlConnection = Nothing

            If pConnection IsNot Nothing Then
                ' Fill opens a closed connection for the call and closes it again afterwards. An
                ' already open connection stays open.
                Conn = pConnection.SqlConnection
            End If

            'Ophalen
            Dim dataAdapt As New SqlClient.SqlDataAdapter(pSql, Conn)

            If pConnection IsNot Nothing Then
                ' A command on a connection with a pending transaction must carry that
                ' transaction, or SqlClient refuses to run it.
                If pConnection.Transaction IsNot Nothing Then
                    dataAdapt.SelectCommand.Transaction = pConnection.Transaction
                End If
            End If

            'Vullen
            dataAdapt.Fill(dataSet, "ff")

            'rows ?
            If dataSet.Tables("ff").Rows.Count > 0 Then
                'Get row en return
                Return dataSet.Tables("ff").Rows(0)
            Else
                'Geen item gevonden
                Return Nothing
            End If

        Catch ex As InvalidOperationException
            ' Every failure, whatever its type, leaves as a plain Exception with the same message.
            ' The real cause is only in InnerException.
            Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
        Catch ex As System.Data.SqlClient.SqlException
            Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
        Catch ex As Exception
            Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Maakt een GegevensReader op basis van een sql clausule
    ''' </summary>
    ''' <param name="pSql">Sql opdracht</param>
    ''' <param name="pConnection">ALDETOR_DBConnection</param>
    ''' <param name="pGiveEmptyDataTable">GeefEmpty DataTable</param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Public Shared Function BuildDataTable(ByVal pSql As String, Optional ByVal pConnection As ALDETOR_DBConnection = Nothing, Optional ByVal pGiveEmptyDataTable As Boolean = False) As DataTable


        'Data Table
        Dim DT As New DataTable

        Try

            Dim Conn As SqlClient.SqlConnection = Nothing

            If pConnection IsNot Nothing Then
                Conn = pConnection.SqlConnection
            End If

            'Ophalen
            Dim dataAdapt As New SqlClient.SqlDataAdapter(pSql, Conn)

            If pConnection IsNot Nothing Then
                If pConnection.Transaction IsNot Nothing Then
                    dataAdapt.SelectCommand.Transaction = pConnection.Transaction
                End If
            End If

            'Vullen
            dataAdapt.Fill(DT)

            'rows ?
            If DT.Rows.Count > 0 Then
                'Get row en return
                Return DT
            ElseIf pGiveEmptyDataTable Then
                ' An empty result is returned as Nothing unless pGiveEmptyDataTable asks for the
                ' empty table. Callers relying on the default must check for Nothing.
                Return DT
            Else
                Return Nothing
            End If

        Catch ex As InvalidOperationException
            Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
        Catch ex As System.Data.SqlClient.SqlException
            Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
        Catch ex As Exception
            Throw New Exception("Error in ALDETOR_DataSet during fill.", ex)
        Finally
        End Try

    End Function

End Class
End Namespace
