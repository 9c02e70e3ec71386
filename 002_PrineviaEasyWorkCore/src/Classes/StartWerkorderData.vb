' Carries the values for starting a work order; the constructor zeroes the numbers, empties the
' plate and clears the three closing flags.
Namespace Classes
Public Class StartWerkorderData

    Public Property WerkorderNummer As Integer
    Public Property Kenteken As String
    Public Property Klantnr As Integer
    Public Property Gebruikersnr As Integer
    Public Property PlanningID As Guid
    Public Property SluitenAlsOrderNietGevonden As Boolean
    Public Property SluitenAlsOrderWordtBeeindigd As Boolean
    Public Property SluitenAlsTabFocusVerliest As Boolean
    Public Property DuurInMinuten As Integer
    Public Property Opmerking As String

    Public Sub New()
        WerkorderNummer = 0
        Kenteken = ""
        Klantnr = 0
        Gebruikersnr = 0

        SluitenAlsOrderNietGevonden = False
        SluitenAlsOrderWordtBeeindigd = False
        SluitenAlsTabFocusVerliest = False

        ' Assigning Nothing to the Integer duration stores 0, and PlanningID stays Guid.Empty
        ' because it is never set here.
        DuurInMinuten = Nothing
        Opmerking = Nothing
    End Sub


End Class
End Namespace
