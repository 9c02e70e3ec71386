Imports Prinevia.Generic

Public Class dataEKIAPK_wijzigenPincode
    Public Property Aanvraag As New aanvraagClass
    Public Property Antwoord As New antwoordClass

    Public Class aanvraagClass
        Public Property RDCNummer As String
        Public Property PasnummerKeurmeester As String
        Public Property WachtwoordActueel As String
        Public Property WachtwoordNieuw As String
    End Class

    ''' <summary>
    ''' Unlike the request, the answer carries only the new password, not the current one, and adds
    ''' the RDW customer number.
    ''' </summary>
    Public Class antwoordClass
        Public Property RDCNummer As String
        Public Property KlantnummerRDW As String
        Public Property WachtwoordNieuw As String
        Public Property RDWMelding As String
        Public Property AlleVelden As New List(Of PropertyList)
    End Class
End Class
