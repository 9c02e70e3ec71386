Imports Prinevia.Generic

Public Class dataEKIAPK_wijzigenAdresKeurmeester
    ''' <summary>
    ''' Both parts exist from construction.
    ''' </summary>
    Public Property Aanvraag As New aanvraagClass
    Public Property Antwoord As New antwoordClass

    Public Class aanvraagClass
        Public Property RDCNummer As String
        Public Property PasnummerKeurmeester As String
        Public Property PincodeKeurmeester As String
        Public Property AdresKeurmeester As New RDW_AdresKeurmeester
        Public Property CorrespondentieAdresKeurmeester As New RDW_AdresKeurmeester
        Public Property EMailAdres As String
        Public Property MobielNummer As String
    End Class

    Public Class antwoordClass
        Inherits aanvraagClass
        Public Property KlantnummerRDW As String
        Public Property RDWMelding As String
        Public Property AlleVelden As New List(Of PropertyList)
    End Class
End Class
