Imports Prinevia.Generic

Public Class ApkGebrekZoekfilter

    Public ReadOnly Property Voertuigsoort As ApkGebrekVoertuigsoort

    Public ReadOnly Property IsGoedkeur As Boolean

    Public ReadOnly Property Datum As Date

    Public ReadOnly Property Zoektekst As String

    Public Sub New(ByVal voertuigsoort As ApkGebrekVoertuigsoort, ByVal isGoedkeur As Boolean, datum As Date, Optional zoektekst As String = Nothing)
        Me.Voertuigsoort = voertuigsoort
        Me.IsGoedkeur = isGoedkeur
        Me.Datum = datum
        Me.Zoektekst = zoektekst
    End Sub

    ''' <summary>
    ''' Filter gebrekken op voertuigsoort, datum en type beoordeling
    ''' </summary>
    ''' <param name="gebrek">Het gebrek</param>
    ''' <returns>Waar als gebrek voldoet aan de criteria</returns>
    ''' <remarks>We ignoren eerste niveaus van CodeRdw, deze zijn altijd hetzelfde:
    ''' Deel 3 Eisen aan de staat van het voertuig en identificatie daarvan
    '''   1 Algemene eisen
    '''   2 Identificatie
    '''   3 Aandrijfmotor
    '''   4 Systemen
    '''   5 Overige onderdelen
    '''   6 Carrosserie en interieur
    '''   (7 Aanhangwagens)
    ''' </remarks>
    Public Function Filter(ByVal gebrek As ApkGebrekTreeNode) As Boolean

        ' Level nodes carry no GebrekInfo and always pass, so GetAllChildren returns them
        ' alongside the matching defects.
        If IsNothing(gebrek.GebrekInfo) Then Return True

        ' Het voertuig (ApkGebrek.RdwInspectieMiddel) moet passen bij de voertuigsoort van de gebrekbeoordeling (ApkUitvoering.VoertuigsoortBeoordeling).
        Dim magToegepastWordenOpVoertuigsoort As Boolean = gebrek.GebrekInfo.Voertuigsoorten.Contains(Voertuigsoort.Afkorting)

        ' Validity is half-open on whole days: the start day counts and the expiry day does not. A
        ' defect that expires on the inspection date is already excluded.
        Dim isGeldig As Boolean = (gebrek.GebrekInfo.DatumIngang.Date <= Datum.Date) AndAlso (gebrek.GebrekInfo.DatumExpiratie.Date > Datum.Date)

        ' An approval filter needs ActieBijGoedkeur filled and a rejection filter needs
        ' ActieBijAfkeur. A defect with both filled passes either way.
        Dim heeftGewensteBeoordeling As Boolean = (IsGoedkeur And Not String.IsNullOrEmpty(gebrek.GebrekInfo.ActieBijGoedkeur)) Or (Not IsGoedkeur And Not String.IsNullOrEmpty(gebrek.GebrekInfo.ActieBijAfkeur))

        Return magToegepastWordenOpVoertuigsoort And isGeldig And heeftGewensteBeoordeling

    End Function

    ''' <summary>
    ''' Filter gebrekken op voertuigsoort, datum en type beoordeling in combinatie met zoektekst
    ''' </summary>
    ''' <param name="gebrek">Het gebrek</param>
    ''' <returns>Waar als gebrek voldoet aan de criteria</returns>
    Public Function FilterMetZoektekst(ByVal gebrek As ApkGebrekTreeNode) As Boolean
        If Not Filter(gebrek) Then Return False
        ' Without search text, the base filter alone decides.
        If String.IsNullOrEmpty(Zoektekst) Then Return True
        ' This is a case-insensitive substring match on either the description or the article
        ' number. Level nodes pass Filter, so their text is searched too; their Artikelnummer is
        ' empty, not Nothing.
        Dim omschrijvingBevatZoektekst As Boolean = (gebrek.Omschrijving.IndexOf(Zoektekst, StringComparison.OrdinalIgnoreCase) > -1)
        Dim artikelnummerBevatZoektekst As Boolean = (gebrek.Artikelnummer.IndexOf(Zoektekst, StringComparison.OrdinalIgnoreCase) > -1)
        Return omschrijvingBevatZoektekst Or artikelnummerBevatZoektekst
    End Function

End Class
