' Builds a flat list of APK defect tree nodes from RDC control points, each of which carries up to
' three sort-key levels and a set of defects. A first pass walks the control points in order. It
' adds a node for each level key not yet in the list, and a leaf node for every defect under the
' deepest level filled for that control point. A second pass then links each node to its parent
' and children by matching ParentNodeId to NodeId, so callers receive both the flat list and a
' navigable tree.
Imports Prinevia.RDW.RDC.EKIAPK

Public Class ApkGebrekFunctionsRDC


       ''' <summary>
       ''' Level nodes are deduplicated by NodeId, but defect nodes are added once per occurrence
       ''' with no check. The returned list holds the nodes of every level, roots included, in the
       ''' order they are first met.
       ''' </summary>
       Public Shared Function GetApkGebreken(ByVal controlepunten() As TechnischeControlepunten) As List(Of ApkGebrekTreeNode)

           Dim response As New List(Of ApkGebrekTreeNode)

           Dim tmpTakNodeId As String = ""

           Dim tmpSubTakNodeId As String = ""

           Dim tmpSubTakNode As ApkGebrekTreeNode = Nothing

           For Each cp As TechnischeControlepunten In controlepunten

               ' Reset for each control point so that its defects never attach to a level node
               ' left over from the previous control point.
               tmpSubTakNode = Nothing

               ' The null-conditional yields Nothing when this level is absent, and the empty
               ' check below treats that like an empty key, so the level is skipped.
               tmpSubTakNodeId = cp.SorteersleutelInfo0?.SorteerSleutelNiveau

               If String.IsNullOrEmpty(tmpSubTakNodeId) = False Then

                   ' SingleOrDefault throws if more than one node in the list already carries this
                   ' id, so an existing node is reused only when it is the sole match.
                   tmpSubTakNode = response.Where(Function(n) n.NodeId = tmpSubTakNodeId).SingleOrDefault

                   If tmpSubTakNode Is Nothing Then

                       tmpSubTakNode = New ApkGebrekTreeNode

                       tmpSubTakNode.NodeId = cp.SorteersleutelInfo0.SorteerSleutelNiveau

                       tmpSubTakNode.Omschrijving = cp.SorteersleutelInfo0.SorteersleutelOmschrijving

                       response.Add(tmpSubTakNode)

                   End If

               End If

               tmpSubTakNodeId = cp.SorteersleutelInfo1?.SorteerSleutelNiveau

               If String.IsNullOrEmpty(tmpSubTakNodeId) = False Then

                   tmpSubTakNode = response.Where(Function(n) n.NodeId = tmpSubTakNodeId).SingleOrDefault

                   If tmpSubTakNode Is Nothing Then

                       tmpSubTakNode = New ApkGebrekTreeNode

                       tmpSubTakNode.NodeId = cp.SorteersleutelInfo1.SorteerSleutelNiveau

                       tmpSubTakNode.Omschrijving = cp.SorteersleutelInfo1.SorteersleutelOmschrijving

                       ' The parent of a level-1 node is the level-0 key of the same control
                       ' point. The link is resolved into ParentNode only in the final pass.
                       tmpSubTakNode.ParentNodeId = cp.SorteersleutelInfo0.SorteerSleutelNiveau

                       If String.IsNullOrEmpty(tmpSubTakNode.Omschrijving) Then
                           tmpSubTakNode.Omschrijving = cp.SorteersleutelInfo0.SorteersleutelOmschrijving
                       End If

                       response.Add(tmpSubTakNode)

                   End If

               End If

               tmpSubTakNodeId = cp.SorteersleutelInfo2?.SorteerSleutelNiveau

               If String.IsNullOrEmpty(tmpSubTakNodeId) = False Then

                   tmpSubTakNode = response.Where(Function(n) n.NodeId = tmpSubTakNodeId).SingleOrDefault

                   If tmpSubTakNode Is Nothing Then

                       tmpSubTakNode = New ApkGebrekTreeNode

                       tmpSubTakNode.NodeId = cp.SorteersleutelInfo2.SorteerSleutelNiveau

                       tmpSubTakNode.Omschrijving = cp.SorteersleutelInfo2.SorteersleutelOmschrijving

                       tmpSubTakNode.ParentNodeId = cp.SorteersleutelInfo1.SorteerSleutelNiveau

                       If String.IsNullOrEmpty(tmpSubTakNode.Omschrijving) Then
                           ' Descriptions fall back one level at a time, first to level 1 and then
                           ' to level 0, so a level-2 node whose text exists only at level 0 takes
                           ' that text.
                           tmpSubTakNode.Omschrijving = cp.SorteersleutelInfo1.SorteersleutelOmschrijving
                       End If

                       If String.IsNullOrEmpty(tmpSubTakNode.Omschrijving) Then
                           tmpSubTakNode.Omschrijving = cp.SorteersleutelInfo0.SorteersleutelOmschrijving
                       End If

                       response.Add(tmpSubTakNode)

                   End If

               End If

               ' Holds the deepest level node filled above, or Nothing when no level key was
               ' filled. For example, keys "10", "" and "" make the defects hang under node "10".
               ' The node is copied here because tmpSubTakNode is reused for each defect node
               ' below.
               Dim subtakNode As ApkGebrekTreeNode = tmpSubTakNode

               For Each gebrek As Controlepunt In cp.Controlepunt

                   tmpTakNodeId = gebrek.SorteersleutelGebrek

                   tmpSubTakNode = New ApkGebrekTreeNode

                   tmpSubTakNode.NodeId = tmpTakNodeId

                   tmpSubTakNode.Omschrijving = gebrek.GebrekOmschrijving

                   ' Defects of a control point with no level keys become roots with an empty
                   ' parent id.
                   tmpSubTakNode.ParentNodeId = If(subtakNode Is Nothing, "", subtakNode.NodeId)

                   tmpSubTakNode.Artikelnummer = gebrek.Artikelnummer

                   tmpSubTakNode.GebrekInfo = New ApkGebrekInfo

                   tmpSubTakNode.GebrekInfo.Artikelnummer = gebrek.Artikelnummer

                   tmpSubTakNode.GebrekInfo.Code = gebrek.GebrekIdentificatie

                   tmpSubTakNode.GebrekInfo.CodeRdw = tmpTakNodeId

                   tmpSubTakNode.GebrekInfo.Omschrijving = gebrek.GebrekOmschrijving

                   tmpSubTakNode.GebrekInfo.ParentCodeRdw = tmpSubTakNode.ParentNodeId

                   tmpSubTakNode.GebrekInfo.ActieBijAfkeur = ""

                   tmpSubTakNode.GebrekInfo.ActieBijGoedkeur = ""

                   ' Actions are tested in a fixed order and later matches overwrite earlier ones.
                   ' AFK sets only the reject action, REP only the approve action, and ADV, RAP
                   ' and OPM set both. For actions {"afk","rep"} the result is AFK/REP, and for
                   ' {"AFK","OPM"} both become OPM.
                   If gebrek.GebrekActies.Where(Function(a) a.ToUpper.Equals("AFK")).Count > 0 Then

                       tmpSubTakNode.GebrekInfo.ActieBijAfkeur = "AFK"

                   Else

                       tmpSubTakNode.GebrekInfo.ActieBijAfkeur = ""

                   End If

                   If gebrek.GebrekActies.Where(Function(a) a.ToUpper.Equals("REP")).Count > 0 Then

                       tmpSubTakNode.GebrekInfo.ActieBijGoedkeur = "REP"

                   Else

                       tmpSubTakNode.GebrekInfo.ActieBijGoedkeur = ""

                   End If

                   If gebrek.GebrekActies.Where(Function(a) a.ToUpper.Equals("ADV")).Count > 0 Then

                       tmpSubTakNode.GebrekInfo.ActieBijAfkeur = "ADV"

                       tmpSubTakNode.GebrekInfo.ActieBijGoedkeur = "ADV"

                   End If

                   If gebrek.GebrekActies.Where(Function(a) a.ToUpper.Equals("RAP")).Count > 0 Then

                       tmpSubTakNode.GebrekInfo.ActieBijAfkeur = "RAP"

                       tmpSubTakNode.GebrekInfo.ActieBijGoedkeur = "RAP"

                   End If

                   If gebrek.GebrekActies.Where(Function(a) a.ToUpper.Equals("OPM")).Count > 0 Then

                       tmpSubTakNode.GebrekInfo.ActieBijAfkeur = "OPM"

                       tmpSubTakNode.GebrekInfo.ActieBijGoedkeur = "OPM"

                   End If

                   ' No dates are read from the control point, so every defect from this source
                   ' gets the same fixed start and expiry.
                   tmpSubTakNode.GebrekInfo.DatumIngang = New DateTime(1990, 1, 1)

                   tmpSubTakNode.GebrekInfo.DatumExpiratie = New DateTime(2100, 1, 1)

                   ' Letters are appended in input order without removing repeats, and any value
                   ' not listed maps to P. For example, [B, A, B] gives "BAB". Using &= on a
                   ' Nothing string starts from an empty string.
                   For Each vsoort As VoertuigsoortRDW In gebrek.VoertuigSoorten

                       Select Case vsoort
                           Case VoertuigsoortRDW.A
                               tmpSubTakNode.GebrekInfo.Voertuigsoorten &= "A"
                           Case VoertuigsoortRDW.B
                               tmpSubTakNode.GebrekInfo.Voertuigsoorten &= "B"
                           Case VoertuigsoortRDW.C
                               tmpSubTakNode.GebrekInfo.Voertuigsoorten &= "C"
                           Case VoertuigsoortRDW.D
                               tmpSubTakNode.GebrekInfo.Voertuigsoorten &= "D"
                           Case VoertuigsoortRDW.G
                               tmpSubTakNode.GebrekInfo.Voertuigsoorten &= "G"
                           Case VoertuigsoortRDW.L
                               tmpSubTakNode.GebrekInfo.Voertuigsoorten &= "L"
                           Case VoertuigsoortRDW.M
                               tmpSubTakNode.GebrekInfo.Voertuigsoorten &= "M"
                           Case VoertuigsoortRDW.P
                               tmpSubTakNode.GebrekInfo.Voertuigsoorten &= "P"
                           Case VoertuigsoortRDW.Z
                               tmpSubTakNode.GebrekInfo.Voertuigsoorten &= "Z"
                           Case Else
                               tmpSubTakNode.GebrekInfo.Voertuigsoorten &= "P"
                       End Select

                   Next

                   If String.IsNullOrEmpty(tmpSubTakNode.GebrekInfo.Voertuigsoorten) Then

                       tmpSubTakNode.GebrekInfo.Voertuigsoorten = ""

                   End If

                   response.Add(tmpSubTakNode)

               Next

           Next

           ' This second pass searches the whole list by id for each node, so its cost grows with
           ' the square of the list size. ParentNode stays Nothing for roots, and SingleOrDefault
           ' throws if two nodes share the parent's id.
           For Each node As ApkGebrekTreeNode In response

               node.ParentNode = response.Where(Function(parent) parent.NodeId = node.ParentNodeId).SingleOrDefault

               node.ChildNodes = response.Where(Function(child) child.ParentNodeId = node.NodeId).ToList

               ' Runs after the lookups, so roots end with an empty string rather than Nothing as
               ' their parent id.
               If String.IsNullOrEmpty(node.ParentNodeId) Then node.ParentNodeId = ""

           Next

           Return response

       End Function

End Class
