' Builds a tree of ApkGebrekTreeNode objects from a flat array of RDW defect entries. Each entry
' names up to three category levels by sort key. The first pass creates one node per distinct key,
' then adds a leaf under the deepest category the entry named, with an ApkGebrekInfo holding its
' action codes. A second pass links parents and children by matching ParentNodeId to NodeId. The
' returned list is flat and holds every node, so top-level nodes are those with an empty
' ParentNodeId.
Imports Prinevia.RDW.A2SP.APK

Public Class ApkGebrekFunctionsA2SP
  ''' <summary>
  ''' NodeIds must be unique across category keys and entry codes, because every lookup uses
  ''' SingleOrDefault, which throws InvalidOperationException when two nodes share an id.
  ''' </summary>
  Public Shared Function GetApkGebreken(controlepunten As Prinevia.RDW.A2SP.APK.Cls_Backend_DataTypes_Rdw_Gebrekenlijst_Gebrek()) As List(Of ApkGebrekTreeNode)
    Dim Roots As New List(Of ApkGebrekTreeNode)
    Dim huidig As ApkGebrekTreeNode = Nothing
    Dim sorteerSleutel As String = Nothing
    For Each gebrek In controlepunten
      ' Reset per entry so an entry whose three sort keys are all empty gets no parent instead of
      ' inheriting the previous entry's category.
      huidig = Nothing
      sorteerSleutel = gebrek.sorteersleutelNiveau0
      If Not String.IsNullOrEmpty(sorteerSleutel) Then
        huidig = Roots.Where(Function(n) n.NodeId = sorteerSleutel).SingleOrDefault
        If huidig Is Nothing Then
          huidig = New ApkGebrekTreeNode
          huidig.NodeId = gebrek.sorteersleutelNiveau0
          huidig.Omschrijving = gebrek.omschrijvingNiveau0
          roots.Add(huidig)
        End If
      End If

      sorteerSleutel = gebrek.sorteersleutelNiveau1
      If Not String.IsNullOrEmpty(sorteerSleutel) Then
        huidig = Roots.Where(Function(n) n.NodeId = sorteerSleutel).SingleOrDefault
        If huidig Is Nothing Then
          huidig = New ApkGebrekTreeNode
          huidig.NodeId = gebrek.sorteersleutelNiveau1
          huidig.Omschrijving = gebrek.omschrijvingNiveau1
          ' A level-1 node hangs under the level-0 key, and without its own description it borrows
          ' the level-0 one.
          huidig.ParentNodeId = gebrek.sorteersleutelNiveau0
          If String.IsNullOrEmpty(huidig.Omschrijving) Then
            huidig.Omschrijving = gebrek.omschrijvingNiveau0
          End If
          roots.Add(huidig)
        End If
      End If

      sorteerSleutel = gebrek.sorteersleutelNiveau2
      If Not String.IsNullOrEmpty(sorteerSleutel) Then
        huidig = Roots.Where(Function(n) n.NodeId = sorteerSleutel).SingleOrDefault
        If huidig Is Nothing Then
          huidig = New ApkGebrekTreeNode
          huidig.NodeId = gebrek.sorteersleutelNiveau2
          huidig.Omschrijving = gebrek.omschrijvingNiveau2
          huidig.ParentNodeId = gebrek.sorteersleutelNiveau1
          If String.IsNullOrEmpty(huidig.Omschrijving) Then
            huidig.Omschrijving = gebrek.omschrijvingNiveau1
          End If
          If String.IsNullOrEmpty(huidig.Omschrijving) Then
            huidig.Omschrijving = gebrek.omschrijvingNiveau0
          End If
          roots.Add(huidig)
        End If
      End If

      ' This is the deepest category this entry named. Keys A, A1 and empty give the A1 node, and
      ' all empty leaves Nothing, so ParentNodeId becomes "".
      Dim parent = huidig

      huidig = New ApkGebrekTreeNode
      huidig.NodeId = gebrek.code
      huidig.Omschrijving = gebrek.omschrijving
      huidig.ParentNodeId = If(parent Is Nothing, "", parent.NodeId)
      huidig.Artikelnummer = gebrek.artikelnummer

      huidig.GebrekInfo = New ApkGebrekInfo
      huidig.GebrekInfo.Artikelnummer = gebrek.artikelnummer
      huidig.GebrekInfo.Code = gebrek.code
      huidig.GebrekInfo.CodeRdw = gebrek.sorteersleutel
      huidig.GebrekInfo.Omschrijving = gebrek.omschrijving
      huidig.GebrekInfo.ParentCodeRdw = If(parent Is Nothing, "", parent.NodeId)
      huidig.GebrekInfo.ActieBijAfkeur = ""
      huidig.GebrekInfo.ActieBijGoedkeur = ""
      ' Later matches overwrite earlier ones. AFK sets only the rejection action and REP only the
      ' approval action, while ADV, RAP and OPM set both. So AFK plus REP gives AFK/REP, AFK plus
      ' RAP gives RAP/RAP, and OPM wins over all.
      If gebrek.soortenacties IsNot Nothing Then
        If gebrek.soortenacties.Count(Function(a) a.soortActie.ToUpper.Equals("AFK")) > 0 Then
          huidig.GebrekInfo.ActieBijAfkeur = "AFK"
        Else
          huidig.GebrekInfo.ActieBijAfkeur = ""
        End If
        If gebrek.soortenacties.Count(Function(a) a.soortActie.ToUpper.Equals("REP")) > 0 Then
          huidig.GebrekInfo.ActieBijGoedkeur = "REP"
        Else
          huidig.GebrekInfo.ActieBijGoedkeur = ""
        End If
        If gebrek.soortenacties.Count(Function(a) a.soortActie.ToUpper.Equals("ADV")) > 0 Then
          huidig.GebrekInfo.ActieBijAfkeur = "ADV"
          huidig.GebrekInfo.ActieBijGoedkeur = "ADV"
        End If
        If gebrek.soortenacties.Count(Function(a) a.soortActie.ToUpper.Equals("RAP")) > 0 Then
          huidig.GebrekInfo.ActieBijAfkeur = "RAP"
          huidig.GebrekInfo.ActieBijGoedkeur = "RAP"
        End If
        If gebrek.soortenacties.Count(Function(a) a.soortActie.ToUpper.Equals("OPM")) > 0 Then
          huidig.GebrekInfo.ActieBijAfkeur = "OPM"
          huidig.GebrekInfo.ActieBijGoedkeur = "OPM"
        End If
      End If

      huidig.GebrekInfo.DatumIngang = New Date(1990, 1, 1)
      huidig.GebrekInfo.DatumExpiratie = New Date(2100, 1, 1)

      huidig.GebrekInfo.Voertuigsoorten = ""
      ' Codes are joined without a separator, so kinds P and L become PL.
      For Each voertuigSoort In gebrek.voertuigsoorten
        huidig.GebrekInfo.Voertuigsoorten &= voertuigSoort.aanduiding
      Next

      Roots.Add(huidig)

    Next

    ' Each node scans the whole list for its parent and children. A null ParentNodeId becomes ""
    ' only after its parent lookup.
    For Each huidig In roots
      huidig.ParentNode = roots.Where(Function(parent) parent.NodeId = huidig.ParentNodeId).SingleOrDefault
      huidig.ChildNodes = roots.Where(Function(child) child.ParentNodeId = huidig.NodeId).ToList
      If String.IsNullOrEmpty(huidig.ParentNodeId) Then
        huidig.ParentNodeId = ""
      End If
    Next


    Return roots

  End Function

End Class
