''' <summary>
''' Immutable search result for a relation, holding its number, name, kind, and the customer or
''' supplier number for that kind.
''' </summary>
Public Class EwRelatie

	Public ReadOnly Property Relatienr As Int32
	Public ReadOnly Property Naam As String
	Public ReadOnly Property Soort As EwRelatieSoort
	Public ReadOnly Property Nummer As Int32

	Public Sub New(relatienr As Int32, naam As String, soort As EwRelatieSoort, nummer As Int32)
		Me._Relatienr = relatienr
		Me._Naam = naam
		Me._Soort = soort
		Me._Nummer = nummer
	End Sub

End Class
