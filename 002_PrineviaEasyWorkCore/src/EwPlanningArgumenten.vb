''' <summary>
''' Carries the settings for opening a planning item: work order, mechanic, optional identifiers, a
''' 15-minute default duration and edit/close flags.
''' </summary>
Public Class EwPlanningArgumenten

	Public Property Werkordernr As Int32 = 0
	Public Property MonteurAlgemeen As Int32 = 0

	Public Property PlanningID As Guid?

	Public Property DuurInMinuten As Int32 = 15

	Public Property StartInEditMode As Boolean = False
	Public Property CloseDirectly As Boolean = False

	Public Property KentekenGuid As Guid?
	Public Property Kenteken As String

End Class
