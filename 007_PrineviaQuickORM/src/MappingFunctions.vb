Imports System.Data.SqlClient

Public Class MappingFunctions
    ''' <summary>
    ''' i generate a tuple matching the specified primitive properties of a given object
    ''' </summary>
    ''' <param name="obj">the object to be mapped</param>
    ''' <returns></returns>
    Public Shared Function CreateDataRowFromObject(ByVal obj As Object) As DataRow
        ' Returns Nothing for a Nothing input rather than an empty row.
        If obj Is Nothing Then Return Nothing
        Dim pis() As System.Reflection.PropertyInfo = obj.GetType().GetProperties()
        ' A throwaway table gives the row a schema: one column per public property, named and
        ' typed after it.
        Dim table As New DataTable
        For Each pi As System.Reflection.PropertyInfo In pis
            Dim col As New DataColumn(pi.Name)
            col.DataType = If(Nullable.GetUnderlyingType(pi.PropertyType), pi.PropertyType)
            table.Columns.Add(col)
        Next
        Dim dr As DataRow = table.NewRow
        For Each pi As System.Reflection.PropertyInfo In pis
            dr(pi.Name) = If(pi.GetValue(obj, Nothing), DBNull.Value)
        Next
        ' The row is added before returning, so its Table is set and its RowState is Added.
        table.Rows.Add(dr)
        Return dr
    End Function

End Class
