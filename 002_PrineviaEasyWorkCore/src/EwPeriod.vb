''' <summary>
''' Holds a named date range; Create sets the name, start and end in one expression and does not
''' compare the two dates.
''' </summary>
<CLSCompliant(True)> Public Class EwPeriod
    Public Property DateStart As Date
    Public Property DateEnd As Date
    Public Property Name As String
    Public Shared Function Create(name As String, dateStart As Date, dateEnd As Date) As EwPeriod
        Return New EwPeriod With {
            .Name = name,
            .DateStart = dateStart,
            .DateEnd = dateEnd
        }
    End Function
End Class
