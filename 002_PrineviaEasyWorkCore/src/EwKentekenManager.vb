Imports Prinevia.QuickORM

''' <summary>
''' Een aantal voor de hand liggende kentekenfuncties, zoals: "geef alle kentekens die bij een klant staan" 
''' </summary>
Public Class EwKentekenManager

    ''' <summary>
    ''' De door de gebruiker verschafte database-handvat.
    ''' </summary>
    Private _db As IDbContext

    ''' <summary>
    ''' Initialiseer een nieuwe instantie van de EwKentekenManager.
    ''' </summary>
    ''' <param name="db">Het door de gebruiker verschafte IDbContext.</param>
    Public Sub New(ByVal db As IDbContext)
        ' The context is only held, never disposed here. Its lifetime stays with the caller.
        _db = db
    End Sub

    ''' <summary>
    ''' Geef alle kentekens die bij een klant staan.
    ''' </summary>
    ''' <param name="klantnr">Het klantnummer.</param>
    ''' <returns>Een list of strings met de kentekens die bij de klant staan.</returns>
    Public Function GetKentekensVoorKlant(ByVal klantnr As Integer) As List(Of String)
        ' Haal de kentekens op
        Dim sql As String = "SELECT ken_Kenteken FROM Kenteken WHERE (ken_eigenaar = @p0) ORDER BY ken_Kenteken"
        ' klantnr is bound to @p0. The rows come back sorted by plate, and the list keeps that
        ' order.
        Dim dt As DataTable = _db.GetDataTable(sql, klantnr)

        ' Converteer ze naar een lijst
        Dim ls As New List(Of String)
        For Each dr As DataRow In dt.Rows
            ' A NULL ken_Kenteken would make this cast throw, because DBNull does not convert
            ' to String.
            Dim kenteken As String = CType(dr("ken_Kenteken"), String)
            ls.Add(kenteken)
        Next

        Return ls
    End Function

End Class
