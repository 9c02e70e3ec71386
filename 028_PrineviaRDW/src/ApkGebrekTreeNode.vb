Imports Prinevia.Generic

''' <summary>
''' Node in de boomstructuur voor weergave van het gebrekbeoordelingstabel 
''' </summary>
''' <remarks>In de database worden twee tabellen gebruikt om alle gebreken weer te geven:
''' * ApkGebrekNiveau-tabel: bevat hoofdgroepen, groepen, subgroepen etc, met voor ieder element
'''   een code en omschrijving
''' * ApkGebrekInfo-tabel: bevat alle gebreken, met voor ieder gebrek onder andere een omschrijving,
'''   artikelnummer en code bestaande uit code van niveau + "-" + reeks codes
''' Toekenning van codes (gegeven de codes en codeVan / codeTot van de elementen uit de ApkGebrekNiveau-tabel):
''' * ApkGebrekNiveau: codeVan/codeTot tonen het bereik van codes voor de gebreeken in dit element.
'''   Voor een hoofdgroep is codeVan/codeTot 1 cijfer.
'''   Voor verdere niveaus wordt ieder niveau bij codeVan/codeTot voorafgegaan door de code van het vorige niveau.
'''     Subgroepen: codeVan/codeTot toont dus 2 cijfers waarvan het 1e cijfer de groep vertegenwoordigt, 
'''                 en de variatie 01 .. 99.
''' * ApkGebrekInfo: de code bevat de volledige code van het niveau bij elkaar, gescheiden door "-",
'''   welke omgezet kan worden in codeVan/codeTot door de laatste reeks voor de "-" weg te laten en bij de codeVan
'''   en codeTot te plaatsen.
''' </remarks>
Public Class ApkGebrekTreeNode

#Region "Attributes"

    ''' <summary>
    ''' Unieke aanduiding van ieder element uit de tabellen ApkGebrekNiveau en ApkGebrekInfo
    ''' </summary>
    ''' <value>
    ''' Voor elementen uit ApkGebrekNiveau: de code in CodeRdw
    ''' Voor elementen uit ApkGebrekInfo: de code + "-" + de laatste reeks in ParentCodeRdw
    '''   (bv. ParentCodeRdw = "1.2-04.05" and Code="02": NodeId = "1.2-04.05-02")
    ''' </value>
    Public Property NodeId As String

    ''' <summary>
    ''' Omschrijving van het gebrek/niveau in Nederlands
    ''' </summary>
    ''' <value>Volgens database-velden Omschrijving/SubCat/Categorie</value>
    Public Property Omschrijving As String

    ''' <summary>
    ''' Artikelnummer of lege string, alleen gevuld voor Gebrek-elementen (ApkGebrekInfo)
    ''' </summary>
    Public Property Artikelnummer As String

    ''' <summary>
    ''' Ouder element
    ''' </summary>
    Public Property ParentNodeId As String

    ''' <summary>
    ''' Neither factory method sets this, so it must be linked after construction. GetNiveau follows
    ''' this reference rather than ParentNodeId, and treats Nothing as the root.
    ''' </summary>
    Public Property ParentNode As ApkGebrekTreeNode

    ''' <summary>
    ''' Kinderen
    ''' </summary>
    Public Property ChildNodes As List(Of ApkGebrekTreeNode)

    ''' <summary>
    ''' Alleen bij boombladeren
    ''' </summary>
    Public Property GebrekInfo As ApkGebrekInfo

    ''' <summary>
    ''' Only defect nodes can be true here, because CreateFromNiveau gives level nodes an empty
    ''' Artikelnummer.
    ''' </summary>
    Public ReadOnly Property IsArtikel As Boolean
        Get
            Return Not String.IsNullOrEmpty(Artikelnummer)
        End Get
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Maak boom object vanuit niveau-object
    ''' </summary>
    ''' <param name="niveau">Het niveau object</param>
    ''' <remarks>Although Me.NodeId = niveau.CodeRdw, we set both properties</remarks>
    Public Shared Function CreateFromNiveau(niveau As ApkGebrekNiveau) As ApkGebrekTreeNode
        ' Artikelnummer is an empty string rather than Nothing, so FilterMetZoektekst can call
        ' IndexOf on it for level nodes. ChildNodes is left unset and must be assigned before
        ' CountChildren or GetAllChildren run.
        Return New ApkGebrekTreeNode With {
            .NodeId = niveau.CodeRdw,
            .Omschrijving = niveau.Omschrijving,
            .ParentNodeId = niveau.ParentCodeRdw,
            .Artikelnummer = "",
            .GebrekInfo = Nothing
            }
    End Function

    ''' <summary>
    ''' Maak boom object vanuit gebrek-object
    ''' </summary>
    ''' <param name="gebrekInfo">Het gebrek object</param>
    ''' <remarks>We overrule GebrekInfo.CodeRdw and GebrekInfo.ParentCodeRdw because these seem to lack the actual prefix</remarks>
    Public Shared Function CreateFromGebrekInfo(gebrekInfo As ApkGebrekInfo) As ApkGebrekTreeNode
        ' The NodeId extends the parent code with the defect's own Code, so it is unique under a
        ' parent only when Code is.
        Return New ApkGebrekTreeNode With {
            .NodeId = $"{gebrekInfo.ParentCodeRdw}-{gebrekInfo.Code}",
            .Omschrijving = gebrekInfo.Omschrijving,
            .ParentNodeId = gebrekInfo.ParentCodeRdw,   ' Na import database nodig om maai correct te vullen...
            .Artikelnummer = gebrekInfo.Artikelnummer,
            .GebrekInfo = gebrekInfo
            }
    End Function

    ''' <summary>
    ''' Omzetten boom object naar tekst, alleen in gebruik voor debug/logging doeleinden
    ''' </summary>
    Public Overrides Function ToString() As String
        Return $"NodeId:{NodeId}, Omschrijving:{Omschrijving}, Artikelnummer:{Artikelnummer}, ParentNodeId:{ParentNodeId}"
    End Function

    ''' <summary>
    ''' Aantal kinderen op welk vlak dan ook
    ''' </summary>
    Public Function CountChildren() As Integer
        ' Each child counts itself plus all its descendants. For example, a node with two
        ' children, one of which holds three leaves, gives 2 + 3 = 5.
        Dim aantalChildren = 0
        For Each child In ChildNodes
            aantalChildren += 1 + child.CountChildren
        Next
        Return aantalChildren
    End Function

    ''' <summary>
    ''' Neem ondergeschikte elementen op die voldoen aan de filter, recursief
    ''' </summary>
    ''' <param name="filter">Geldigheid/voertuigsoort e.d.</param>
    ''' <returns>Lijst met ondergeschikte gebrek-elementen op > 1 niveaus</returns>
    Public Function GetAllChildren(filter As ApkGebrekZoekfilter) As List(Of ApkGebrekTreeNode)
        Dim children As New List(Of ApkGebrekTreeNode)
        For Each child In ChildNodes
            ' Recursion continues below a child that fails the filter, so matching defects under a
            ' rejected node are still returned. The result is in pre-order, with each node before
            ' its descendants.
            If filter.Filter(child) Then
                children.Add(child)
            End If
            children.AddRange(child.GetAllChildren(filter))
        Next
        Return children
    End Function

    ''' <summary>
    ''' Depth from the root: a node without ParentNode is 0, its children are 1, and their children
    ''' are 2.
    ''' </summary>
    Public Function GetNiveau() As Integer
        If ParentNode Is Nothing Then
            Return 0
        Else
            Return ParentNode.GetNiveau + 1
        End If
    End Function

#End Region

End Class
