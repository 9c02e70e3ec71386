Imports Prinevia.Generic

Public Class dataEKIAPK_OpvragenTechnischeControlepunten
    ''' <summary>
    ''' Request and answer are created with the instance, so callers can fill Aanvraag and read
    ''' Antwoord without null checks.
    ''' </summary>
    Public Property Aanvraag As New aanvraagClass
    Public Property Antwoord As New antwoordClass

    Public Class aanvraagClass
        Public Property RDCNummer As String
        Public Property KINummer As String
        Public Property DatumLaatstBijgewerkt As Date

        Public ReadOnly Property DatumLaatstBijgewerktAanwezig As Boolean
            Get
                ' Date is a value type that defaults to Date.MinValue, so MinValue means not set;
                ' a date set to MinValue on purpose also reads as absent.
                Return DatumLaatstBijgewerkt <> Date.MinValue
            End Get
        End Property
    End Class

    Public Class antwoordClass
        ''' <summary>
        ''' Answer lists start empty rather than Nothing.
        ''' </summary>
        Public Property APKGebreken As New List(Of ApkGebrekTreeNode)
        Public Property KINummer As String
        Public Property RDCNummer As String
        Public Property RDWMelding As String
        Public Property AlleVelden As New List(Of PropertyList)
    End Class
End Class
