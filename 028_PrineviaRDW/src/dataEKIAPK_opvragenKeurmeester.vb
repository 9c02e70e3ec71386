Imports Prinevia.Generic

Public Class dataEKIAPK_opvragenKeurmeester
    ''' <summary>
    ''' Request and answer exist from construction, so neither needs a null check.
    ''' </summary>
    Public Property Aanvraag As New aanvraagClass
    Public Property Antwoord As New antwoordClass

    Public Class aanvraagClass
        Public Property RDCNummer As String
        Public Property PasnummerKeurmeester As String
        Public Property PincodeKeurmeester As String
    End Class

    Public Class antwoordClass
        ''' <summary>
        ''' Home and correspondence addresses are two separate instances, so changing one never
        ''' changes the other.
        ''' </summary>
        Public Property AdresKeurmeester As New RDW_AdresKeurmeester
        Public Property CorrespondentieAdresKeurmeester As New RDW_AdresKeurmeester
        Public Property BevoegdhedenKeurmeester As New List(Of RDW_BevoegdheidKeurmeester)
        ''' <summary>
        ''' Stays Date.MinValue when the answer gives no end date.
        ''' </summary>
        Public Property EindDatumKeurmeester As Date
        Public Property GeslachtsnaamKeurmeester As String
        Public Property VoorlettersKeurmeester As String
        Public Property VoorvoegselsKeurmeester As String
        ''' <summary>
        ''' Pass number, pincode and RDC number repeat the request fields on the answer side.
        ''' </summary>
        Public Property PasnummerKeurmeester As String
        Public Property PincodeKeurmeester As String
        Public Property RDCNummer As String
        Public Property RDWMelding As String
        ''' <summary>
        ''' Starts empty, like the list of powers above.
        ''' </summary>
        Public Property AlleVelden As New List(Of PropertyList)
    End Class
End Class
