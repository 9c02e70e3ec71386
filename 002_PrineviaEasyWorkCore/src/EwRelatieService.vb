' Finds relations that have an address matching a given house number and postcode, using an
' IDbSession supplied at construction. A single query returns one row per matching relation. It
' labels each one as customer (1), supplier (2) or neither (0) and attaches the matching customer
' or supplier number. Filtering by kind and removing an excluded relation happen in code after the
' rows are read.
Imports Prinevia.Common
Imports Prinevia.Common.Data
Imports Prinevia.Common.ConvertFunctions
Imports Prinevia.EasyWork.Core.Enums

Public Class EwRelatieService

#Region " Constructor "

	Public Sub New(dbSession As IDbSession)
		Me._DbSession = dbSession
	End Sub

#End Region

#Region " Public methods "

	''' <summary>
	''' Returns results ordered by name, then kind, and returns an empty list when nothing matches.
	''' The relation numbered behalveRelatieNr is always left out, even if it matches.
	''' </summary>
	Public Function ZoekRelatiesOpAdres(adres As EwAdres, relatieSoort As EwRelatieSoort, behalveRelatieNr As Int32) As List(Of EwRelatie)

		' A postcode matches either exactly or with all spaces removed on both sides, so "1234 AB"
		' matches "1234AB". A relation that is both customer and supplier is reported as a
		' customer, because the first CASE branch wins.
		Dim sql As String = "
      WITH UniekeRelaties(Relatienr, Naam)
      AS (
	      SELECT 
		      R.rel_InternRelatienr, R.rel_Naam
	      FROM Relaties R
	      JOIN RelAdres RA ON RA.adr_Relatienr = R.rel_InternRelatienr
	      WHERE
	        (adr_Postcode = @postcode OR REPLACE(adr_Postcode, ' ', '') = REPLACE(@postcode, ' ', ''))
	      AND 
          adr_Nr = @nr
	      GROUP BY R.rel_InternRelatienr, R.rel_Naam
      )
      SELECT
	      R.*,
	      CASE
		      WHEN RK.kla_Relatienr IS NOT NULL THEN 1
		      WHEN RL.lev_Relatienr IS NOT NULL THEN 2
		      ELSE 0
	      END Soort,
	      CASE
		      WHEN RK.kla_Relatienr IS NOT NULL THEN RK.kla_Klantnr
		      WHEN RL.lev_Relatienr IS NOT NULL THEN RL.lev_Leveranciernr
		      ELSE 0
	      END Nummer
      FROM UniekeRelaties R
      LEFT OUTER JOIN RelKlanten RK ON RK.kla_Relatienr = R.Relatienr
      LEFT OUTER JOIN RelLeveranciers RL ON RL.lev_Relatienr = R.Relatienr
      ORDER BY Naam, Soort"

		Dim lijst As New List(Of EwRelatie)

		Dim cmd As New DataCommand
		cmd.CommandText = sql
		cmd.AddParameter("straat", adres.Straat)
		cmd.AddParameter("nr", adres.Nr)
		cmd.AddParameter("postcode", adres.Postcode)
		cmd.AddParameter("plaats", adres.Plaats)

		Using rs As IDataReader = Me._DbSession.ExecuteReader(cmd)
			While rs.Read
				Dim relatienr As Int32 = CInt(rs("Relatienr"))
				Dim naam As String = CStr(rs("Naam"))
				' The integer from the query is cast directly, so the numeric values of
				' EwRelatieSoort must match the 0, 1 and 2 produced by the CASE expression.
				Dim soort As EwRelatieSoort = CType(CInt(rs("Soort")), EwRelatieSoort)
				Dim nummer As Int32 = CInt(rs("Nummer"))

				If relatienr <> behalveRelatieNr AndAlso soort = relatieSoort Then
					lijst.Add(New EwRelatie(relatienr, naam, soort, nummer))
				End If

			End While
		End Using

		Return lijst

	End Function

#End Region

#Region " Private constants and variables "

	Private _DbSession As IDbSession

#End Region

End Class
