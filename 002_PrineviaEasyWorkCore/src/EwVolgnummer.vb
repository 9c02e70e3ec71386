Imports Prinevia.Common.Data
Imports Prinevia.Common.ConvertFunctions
Imports Prinevia.QuickORM

''' <summary>
''' Hands out, reads and overwrites sequence numbers in Volgnummers, keyed by filiaal and soort.
''' </summary>
Public Class EwVolgnummer

#Region " Public methods "

	''' <summary>
	''' Obtain a new volgnummer 
	''' </summary>
	''' <param name="connectionString">The connection string to the EasyWork database</param>
	''' <param name="soort">The type of volgnummer to obtain, ie. "Klantnr", "Opdrachtnummer", etc.</param>
	''' <returns></returns>
	Public Shared Function GetVolgnummer(connectionString As String, soort As String) As Int32

		' The overloads without filiaalnr use 0.
		Return GetVolgnummer(connectionString, 0, soort)

	End Function

	''' <summary>
	''' Obtain a new volgnummer for the given filiaalnr
	''' </summary>
	''' <param name="connectionString">The connection string to the EasyWork database</param>
	''' <param name="filiaalnr">The filiaal to obtain the volgnummer for. Use 0 for central.</param>
	''' <param name="soort">The type of volgnummer to obtain, ie. "Klantnr", "Opdrachtnummer", etc.</param>
	''' <returns></returns>
	Public Shared Function GetVolgnummer(connectionString As String, filiaalnr As Int32, soort As String) As Int32

		Using db As ExtDbContext = New ExtDbContext(connectionString)
			' The context is disposed even though Return happens inside the Using.
			Return GetVolgnummer(db, filiaalnr, soort)
		End Using

	End Function

	''' <summary>
	''' Obtain a new volgnummer 
	''' </summary>
	''' <param name="db">The IDbContext to use for executing the query</param>
	''' <param name="soort">The type of volgnummer to obtain, ie. "Klantnr", "Opdrachtnummer", etc.</param>
	''' <returns></returns>
	Public Shared Function GetVolgnummer(db As IDbContext, soort As String) As Int32

		Return GetVolgnummer(db, 0, soort)

	End Function

	''' <summary>
	''' Obtain a new volgnummer for the given filiaalnr
	''' </summary>
	''' <param name="db">The IDbContext to use for executing the query</param>
	''' <param name="filiaalnr">The filiaal to obtain the volgnummer for. Use 0 for central.</param>
	''' <param name="soort">The type of volgnummer to obtain, ie. "Klantnr", "Opdrachtnummer", etc.</param>
	''' <returns></returns>
	Public Shared Function GetVolgnummer(db As IDbContext, filiaalnr As Int32, soort As String) As Int32

		' The stored procedure GetNewVolgnummer produces the number. This code only reads the
		' Volgnummer column of the first row.
		Dim sqlCmd As New ExtSqlCommand("GetNewVolgnummer", True)
		sqlCmd.AddSqlParameter("@filiaalnr", filiaalnr)
		sqlCmd.AddSqlParameter("@soort", soort)

		Dim dtVolgnummer As DataRow = db.GetFirstDataRow(sqlCmd)

		' CInt throws InvalidCastException when the column is DBNull.
		Dim volgnr As Int32 = CInt(dtVolgnummer("Volgnummer"))

		Return volgnr

	End Function

	''' <summary>
	''' Obtain a new volgnummer for the given filiaalnr
	''' </summary>
	''' <param name="dbSession">The dbSession to use</param>
	''' <param name="filiaalnr">The filiaal to obtain the volgnummer for. Use 0 for central.</param>
	''' <param name="soort">The type of volgnummer to obtain, ie. "Klantnr", "Opdrachtnummer", etc.</param>
	''' <returns></returns>
	Public Shared Function GetVolgnummer(dbSession As IDbSession, filiaalnr As Int32, soort As String) As Int32

		' This calls the same procedure as the IDbContext overload, so both paths draw from
		' one sequence.
		Dim cmd As DataCommand = DataCommand.CreateProcedure("GetNewVolgnummer")
		cmd.AddParameter("filiaalnr", filiaalnr)
		cmd.AddParameter("soort", soort)

		Dim dtVolgnummer As DataRow = dbSession.GetFirstDataRow(cmd)

		Dim volgnr As Int32 = CInt(dtVolgnummer("Volgnummer"))

		Return volgnr

	End Function

	''' <summary>
	''' Rely: presentation layer
	''' </summary>
	''' <param name="connectionString"></param>
	''' <param name="filiaalnr"></param>
	''' <param name="soort"></param>
	''' <returns></returns>
	Public Shared Function LastVolgnummer(connectionString As String, filiaalnr As Int32, soort As String) As Int32

		Using db As New ExtDbContext(connectionString)

			Return LastVolgnummer(db, filiaalnr, soort)

		End Using

	End Function

	''' <summary>
	''' Rely: presentation layer
	''' </summary>
	''' <param name="db"></param>
	''' <param name="filiaalnr"></param>
	''' <param name="soort"></param>
	''' <returns></returns>
	Public Shared Function LastVolgnummer(db As IDbContext, filiaalnr As Int32, soort As String) As Int32

		' This is a plain read. Unlike GetVolgnummer, it does not move the sequence forward.
		Dim sql As String = "SELECT vn_volgnummer FROM Volgnummers WHERE vn_filiaalnr = @filiaalnr AND vn_Soort = @soort"
		Dim cmd As New ExtSqlCommand(sql)
		cmd.AddSqlParameter("@filiaalnr", filiaalnr)
		cmd.AddSqlParameter("@soort", soort)

		Return FixDBNullInt(db.GetFirstDataRow(cmd)("vn_volgnummer"), 0)

	End Function

	''' <summary>
	''' Rely: presentation layer
	''' </summary>
	''' <param name="connectionString"></param>
	''' <param name="filiaalnr"></param>
	''' <param name="soort"></param>
	''' <param name="volgnr"></param>
	''' <returns></returns>
	Public Shared Function SetVolgnummer(connectionString As String, filiaalnr As Int32, soort As String, volgnr As Int32) As Boolean

		Using db As New ExtDbContext(connectionString)

			Return SetVolgnummer(db, filiaalnr, soort, volgnr)

		End Using

	End Function

	''' <summary>
	''' Rely: presentation layer
	''' </summary>
	''' <param name="db"></param>
	''' <param name="filiaalnr"></param>
	''' <param name="soort"></param>
	''' <param name="volgnr"></param>
	''' <returns></returns>
	Public Shared Function SetVolgnummer(db As IDbContext, filiaalnr As Int32, soort As String, volgnr As Int32) As Boolean

		' This only updates and never inserts. When the filiaal and soort pair has no row,
		' nothing changes and the result is False.
		Dim sql As String = "UPDATE Volgnummers SET vn_volgnummer = @volgnr WHERE (vn_filiaalnr = @filiaalnr) AND (vn_Soort = @soort)"
		Dim cmd As New ExtSqlCommand(sql)
		cmd.AddSqlParameter("@volgnr", volgnr)
		cmd.AddSqlParameter("@filiaalnr", filiaalnr)
		cmd.AddSqlParameter("@soort", soort)

		Return (db.ExecuteNonQuery(cmd) > 0)

	End Function

#End Region

End Class
