''' <summary>
''' Represents a vehicle kind by a one-letter code that is turned into a Dutch display name, which
''' ToString returns. The shared constructor builds five ready-made instances and also collects them
''' in Voertuigsoorten. Equality looks only at the letter, so separately created instances with the
''' same letter compare equal.
''' </summary>
Public Class ApkGebrekVoertuigsoort
    ''' <summary>
    ''' Voertuigsoorten ends up ordered A, B, D, L, P, and letters C, G, M, O and Z get no shared
    ''' instance.
    ''' </summary>
    Shared Sub New()
        Aanhanger = New ApkGebrekVoertuigsoort("A") : Voertuigsoorten.Add(Aanhanger)
        Bedrijfsvoertuig = New ApkGebrekVoertuigsoort("B") : Voertuigsoorten.Add(Bedrijfsvoertuig)
        Driewielig = New ApkGebrekVoertuigsoort("D") : Voertuigsoorten.Add(Driewielig)
        Trekker = New ApkGebrekVoertuigsoort("L") : Voertuigsoorten.Add(Trekker)
        Personenauto = New ApkGebrekVoertuigsoort("P") : Voertuigsoorten.Add(Personenauto)
    End Sub

    Public Shared ReadOnly Property Voertuigsoorten As New List(Of ApkGebrekVoertuigsoort)
    Public Shared ReadOnly Property Aanhanger As ApkGebrekVoertuigsoort
    Public Shared ReadOnly Property Bedrijfsvoertuig As ApkGebrekVoertuigsoort
    Public Shared ReadOnly Property Driewielig As ApkGebrekVoertuigsoort
    Public Shared ReadOnly Property Trekker As ApkGebrekVoertuigsoort
    Public Shared ReadOnly Property Personenauto As ApkGebrekVoertuigsoort

    ''' <summary>
    ''' Letter("ABCGDLMZ") die in de RDW-database als voertuigsoort aanwezig is in ApkGebrekInfo
    ''' </summary>
    Public Property Afkorting As String

    ''' <summary>
    ''' Aanduiding voor alle voertuigsoorten, de volgende namen kan afkorting aannemen:
    ''' ABCDGLM :- default Personenauto
    ''' </summary>
    Public ReadOnly Property Naam As String
        Get
            ' Any letter not listed here, "P" included, is named Personenauto.
            Select Case Afkorting
                Case "A" : Return "Aanhangwagen"
                Case "B" : Return "Bedrijfsauto"
                Case "C" : Return "Bromfiets"
                Case "D" : Return "Driewielig"
                Case "G" : Return "Land- Bosbouwaanhangwagen"
                Case "L" : Return "Land- Bosbouwtrekker"
                Case "M" : Return "Motorfiets"
                Case "O" : Return "Oplegger"
                Case "Z" : Return "Mobiele machine"
                Case Else : Return "Personenauto"
            End Select
        End Get
    End Property

    Public Sub New(afkorting As String)
        ' The pattern has no anchors, so it passes when any character matches: "XA" is kept as
        ' "XA", while "X" becomes "P". A Nothing argument makes Regex.IsMatch throw.
        If Not Text.RegularExpressions.Regex.IsMatch(afkorting, "[ABCDGLMPZ]") Then
            Me.Afkorting = "P"
            Return
        End If
        Me.Afkorting = afkorting
    End Sub

    Public Overrides Function ToString() As String
        Return Naam
    End Function

    Public Overrides Function Equals(obj As Object) As Boolean
        ' Nothing and other types both give False.
        If TypeOf obj IsNot ApkGebrekVoertuigsoort Then Return False
        Return DirectCast(obj, ApkGebrekVoertuigsoort).Afkorting = Afkorting
    End Function

End Class
