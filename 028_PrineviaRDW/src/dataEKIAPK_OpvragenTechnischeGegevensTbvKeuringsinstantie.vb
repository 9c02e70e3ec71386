Imports Prinevia.Generic

Public Class dataEKIAPK_OpvragenTechnischeGegevensTbvKeuringsinstantie
    ''' <summary>
    ''' Both parts exist from construction; callers fill Aanvraag and read Antwoord without creating
    ''' them.
    ''' </summary>
    Public Property Aanvraag As New aanvraagClass
    Public Property Antwoord As New antwoordClass

    Public Class aanvraagClass
        Public Property RDCNummer As String
        Public Property KINummerMelding As String
        Public Property Kenteken As String
        Public Property Meldcode As String
    End Class

    Public Class antwoordClass
        ''' <summary>
        ''' The four vehicle lists start empty, so an answer without axles, particulars, fuels or
        ''' bodies gives zero items, not Nothing.
        ''' </summary>
        Public Property AsGegevens As New List(Of RDW_AsType)
        Public Property Bijzonderheden As New List(Of RDW_Bijzonderheid)
        Public Property Brandstoffen As New List(Of RDW_Brandstof)
        Public Property CarrosserieGegevens As New List(Of RDW_Carrosserie)
        Public Property Chassisnummer As String
        Public Property EegUitvoeringCategorieKentekenbewijs As String
        Public Property EegVoertuigCategorieOmschrijving As String
        ''' <summary>
        ''' Starts explicitly at Geen, so an answer that carries no category addition reads as Geen.
        ''' </summary>
        Public Property EegVoertuigCategorieToevoeging As RDW_EEGVoertuigCategorieToevoeging = RDW_EEGVoertuigCategorieToevoeging.Geen
        Public Property Merk As String
        Public Property Type As String
        Public Property PlaatsChassisnummerOmschrijving As String
        Public Property SamengesteldeVoertuigCategorie As String
        ''' <summary>
        ''' Nested objects are created up front, like the lists, so their properties can be set
        ''' directly.
        ''' </summary>
        Public Property ToegevoegdObject As New RDW_ToegevoegdObjectTTK
        Public Property UitgebreideVoortuiggegevens As New RDW_UitgebreideVoertuiggegevens
        ''' <summary>
        ''' A plain Date: an absent expiry date stays Date.MinValue, and nothing here flags it.
        ''' </summary>
        Public Property VervaldatumKeuring As Date
        Public Property VoertuigSoort As String
        ''' <summary>
        ''' These four echo the request's identifying fields in the answer.
        ''' </summary>
        Public Property Kenteken As String
        Public Property Meldcode As String
        Public Property KINummerMelding As String
        Public Property RDCNummer As String
        Public Property RDWMelding As String
        ''' <summary>
        ''' Two separate field lists, both starting empty.
        ''' </summary>
        Public Property AlleVelden As New List(Of PropertyList)
        Public Property BeknopteVelden As New List(Of PropertyList)
    End Class
End Class
