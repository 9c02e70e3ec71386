''' <summary>
''' Loads a customer's per-month revenue for the current and previous calendar year and builds a
''' 12-row table of monthly and cumulative percentage indexes from them. The parameterless
''' constructor leaves all three tables Nothing. The data constructor, also reached through
''' GetByKlantnr, fills and names both revenue tables before calling CreateIndexes, which depends on
''' them. Replacing a table through its property later does not rebuild Indexes.
''' </summary>
<CLSCompliant(True)> Public Class EwAfnameInformatie

	Public Sub New()
		' Informatie wordt hier niet opgehaald
	End Sub

	Public Sub New(ByVal connectionString As String, ByVal klantnr As Int32)
		' Both tables must list months in order, January first, because CreateIndexes reads row
		' maand - 1 for each month.
		Me.m_omzetDitJaar = DboEsStatisiek.GetOmzetPerMaand(connectionString, klantnr, Date.Now.Year)
		Me.m_omzetVorigJaar = DboEsStatisiek.GetOmzetPerMaand(connectionString, klantnr, Date.Now.Year - 1)
		Me.m_omzetDitJaar.TableName = "OmzetDitJaar"
		Me.m_omzetVorigJaar.TableName = "OmzetVorigJaar"
		CreateIndexes()
	End Sub

	Private m_indexes As DataTable = Nothing

	Public Property Indexes() As DataTable
		Get
			Return Me.m_indexes
		End Get
		Set(ByVal Value As DataTable)
			Me.m_indexes = Value
		End Set
	End Property

	Private m_omzetDitJaar As DataTable = Nothing

	Public Property OmzetDitJaar() As DataTable
		Get
			Return Me.m_omzetDitJaar
		End Get
		Set(ByVal Value As DataTable)
			Me.m_omzetDitJaar = Value
		End Set
	End Property

	Private m_omzetVorigJaar As DataTable = Nothing

	Public Property OmzetVorigJaar() As DataTable
		Get
			Return Me.m_omzetVorigJaar
		End Get
		Set(ByVal Value As DataTable)
			Me.m_omzetVorigJaar = Value
		End Set
	End Property

	Public Shared Function GetByKlantnr(ByVal connectionString As String, ByVal klantnr As Int32) As EwAfnameInformatie

		Return New EwAfnameInformatie(connectionString, klantnr)

	End Function

	Private Sub CreateIndexes()

		' If either table is missing or does not hold exactly 12 rows, nothing is built and
		' Indexes stays Nothing.
		If Me.m_omzetDitJaar Is Nothing OrElse Me.m_omzetVorigJaar Is Nothing Then

		ElseIf Me.m_omzetDitJaar.Rows.Count <> 12 OrElse Me.m_omzetVorigJaar.Rows.Count <> 12 Then

		Else

			Me.m_indexes = New DataTable
			Me.m_indexes.Columns.Add("Maand", Type.GetType("System.Int32"))
			Me.m_indexes.Columns.Add("Index", Type.GetType("System.Int32"))
			Me.m_indexes.Columns.Add("IndexCumulatief", Type.GetType("System.Int32"))
			Me.m_indexes.TableName = "Indexes"

			Dim om1 As Decimal = 0
			Dim om2 As Decimal = 0
			Dim index As Int32 = 0
			Dim som1 As Decimal = 0
			Dim som2 As Decimal = 0
			Dim index2 As Int32 = 0
			Dim maand As Int32 = 0
			Dim jaar As Int32 = Date.Now.Year
			Dim vorigJaar As Int32 = jaar - 1

			For maand = 1 To 12

				Dim dr1 As DataRow = Me.m_omzetDitJaar.Rows(maand - 1)
				Dim dr2 As DataRow = Me.m_omzetVorigJaar.Rows(maand - 1)

				om1 = CDec(dr1("Omzet"))
				om2 = CDec(dr2("Omzet"))
				som1 = som1 + om1
				som2 = som2 + om2

				' A zero in either year's month gives 0 instead of dividing. For example, 150 this
				' year against 120 last year gives 150/120*100 = 125.
				If om2 = 0 Or om1 = 0 Then
					index = 0
				Else
					' Math.Round on a Decimal rounds midpoints to even, so a ratio of exactly
					' 100.5 becomes 100 and 101.5 becomes 102.
					index = Convert.ToInt32(Math.Round(((om1 / om2) * 100), 0))
				End If

				' The cumulative index divides the running sums and is set to 0 only when a
				' running sum is zero. With January at 100/200 and February at 300/200,
				' February's cumulative value is 400/400, giving 100.
				If som2 = 0 Or som1 = 0 Then
					index2 = 0
				Else
					index2 = Convert.ToInt32(Math.Round(((som1 / som2) * 100), 0))
				End If

				' Adds one row per month, so a built table always has Maand 1 through 12 in order.
				Dim row As DataRow = Me.m_indexes.NewRow
				row("Maand") = maand
				row("Index") = index
				row("IndexCumulatief") = index2
				Me.m_indexes.Rows.Add(row)

			Next

		End If

	End Sub

End Class
