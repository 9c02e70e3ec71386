''' <summary>
''' Builds a flat list of APK defect tree nodes from a VWE defect list, walking its three category
''' levels and their defects in nested loops. Parent and child links are set as each node is added,
''' so the tree is complete without a second pass. A category whose code is already in the list is
''' skipped together with everything beneath it. Defect codes are never checked for repeats, and
''' defects with a few listed codes are dropped.
''' </summary>
Public Class ApkGebrekFunctionsVWE


       Public Shared Function GetApkGebreken(ByVal controlepunten As VWE.EKIAPK.GebrekenLijst) As List(Of ApkGebrekTreeNode)

           Dim response As New List(Of ApkGebrekTreeNode)

           ' Input order decides which of two categories with the same code is kept: the first one
           ' met wins.
           For Each t As VWE.EKIAPK.niveau0item In controlepunten.niveau0items

               Dim tmp0 As New ApkGebrekTreeNode

               tmp0.NodeId = t.coderdw.Trim

               tmp0.Omschrijving = t.omschrijving.Trim

               tmp0.ParentNodeId = ""

               tmp0.ChildNodes = New List(Of ApkGebrekTreeNode)

               ' The check runs before anything is added, so a repeated code drops the whole
               ' branch rather than merging it. For example, a second level-0 item with code "12"
               ' adds none of its subcategories or defects.
               If response.Where(Function(n) n.NodeId = tmp0.NodeId).Count > 0 Then

                   'NOP

               Else


                   response.Add(tmp0)

                   For Each q As VWE.EKIAPK.GebrekCategorieNiv1 In t.niveau1items

                       Dim tmp1 As New ApkGebrekTreeNode

                       tmp1.NodeId = q.coderdw.Trim

                       tmp1.Omschrijving = q.omschrijving.Trim

                       ' The trimmed code is used for the parent id so that it matches the
                       ' parent's trimmed NodeId.
                       tmp1.ParentNodeId = t.coderdw.Trim

                       tmp1.ParentNode = tmp0

                       tmp1.ChildNodes = New List(Of ApkGebrekTreeNode)

                       ' An empty description takes the parent's description, which may itself
                       ' already have been inherited from its own parent.
                       If String.IsNullOrEmpty(tmp1.Omschrijving) Then

                           tmp1.Omschrijving = tmp0.Omschrijving

                       End If

                       If response.Where(Function(n) n.NodeId = tmp1.NodeId).Count > 0 Then

                           'NOP

                       Else

                           response.Add(tmp1)

                           tmp0.ChildNodes.Add(tmp1)

                           For Each g As VWE.EKIAPK.GebrekCategorieNiv2 In q.niveau2items

                               Dim tmp2 As New ApkGebrekTreeNode

                               tmp2.NodeId = g.coderdw.Trim

                               tmp2.Omschrijving = g.omschrijving.Trim

                               tmp2.ParentNodeId = q.coderdw.Trim

                               tmp2.ParentNode = tmp1

                               tmp2.ChildNodes = New List(Of ApkGebrekTreeNode)

                               If String.IsNullOrEmpty(tmp2.Omschrijving) Then

                                   tmp2.Omschrijving = tmp1.Omschrijving

                               End If

                               If response.Where(Function(n) n.NodeId = tmp2.NodeId).Count > 0 Then

                                   'NOP

                               Else

                                   response.Add(tmp2)

                                   tmp1.ChildNodes.Add(tmp2)

                                   For Each g1 As VWE.EKIAPK.GebrekV2 In g.gebreken

                                       ' Defect nodes get no duplicate check and no ChildNodes
                                       ' list assigned here.
                                       Dim gebrek As New ApkGebrekTreeNode

                                       gebrek.NodeId = g1.coderdw.Trim

                                       gebrek.Omschrijving = g1.omschrijving.Trim

                                       gebrek.Artikelnummer = g1.artikelnr.Trim

                                       gebrek.ParentNodeId = g.coderdw.Trim

                                       gebrek.ParentNode = tmp2

                                       Dim apkInfo As New ApkGebrekInfo

                                       apkInfo.Code = g1.code.Trim

                                       apkInfo.CodeRdw = g1.coderdw.Trim

                                       apkInfo.Omschrijving = g1.omschrijving.Trim()

                                       apkInfo.Artikelnummer = g1.artikelnr.Trim

                                       apkInfo.ParentCodeRdw = tmp2.NodeId.Trim

                                       ' The start date is copied as given; only the expiry is
                                       ' adjusted below.
                                       apkInfo.DatumIngang = g1.datumingang

                                       ' An expiry earlier than the start is replaced by a fixed
                                       ' far-future value, which leaves the defect open-ended.
                                       ' Equal dates are kept as they are.
                                       If g1.datumexpiratie < g1.datumingang Then
                                           apkInfo.DatumExpiratie = New DateTime(2099, 12, 31)
                                       Else
                                           apkInfo.DatumExpiratie = g1.datumexpiratie
                                       End If

                                       apkInfo.ActieBijAfkeur = ""

                                       apkInfo.ActieBijGoedkeur = ""

                                       ' The comparison ignores case through ToUpper, and a soort
                                       ' matching none of the five names leaves both actions
                                       ' empty. Only a repair point sets different actions for
                                       ' approve and reject.
                                       If g1.soort.ToUpper.Equals("REPARATIEPUNT") Then

                                           apkInfo.ActieBijGoedkeur = "REP"
                                           apkInfo.ActieBijAfkeur = "AFK"

                                       ElseIf g1.soort.ToUpper.Equals("ADVIESPUNT") Then

                                           apkInfo.ActieBijGoedkeur = "ADV"
                                           apkInfo.ActieBijAfkeur = "ADV"

                                       ElseIf g1.soort.ToUpper.Equals("OPMERKING") Then

                                           apkInfo.ActieBijGoedkeur = "OPM"
                                           apkInfo.ActieBijAfkeur = "OPM"

                                       ElseIf g1.soort.ToUpper.Equals("REPARATIEADVIESPUNT") Then

                                           apkInfo.ActieBijGoedkeur = "RAP"
                                           apkInfo.ActieBijAfkeur = "RAP"

                                       ElseIf g1.soort.ToUpper.Equals("AFKEURPUNT") Then

                                           apkInfo.ActieBijGoedkeur = ""
                                           apkInfo.ActieBijAfkeur = "AFK"

                                       End If

                                       ' Letters are added in the fixed order A, B, D, P, L
                                       ' regardless of input. A defect flagged for no vehicle type
                                       ' keeps an empty string.
                                       apkInfo.Voertuigsoorten = ""

                                       If g1.isvooraanhanger = True Then

                                           apkInfo.Voertuigsoorten &= "A"

                                       End If

                                       If g1.isvoorbedrijfsvoertuig = True Then

                                           apkInfo.Voertuigsoorten &= "B"

                                       End If

                                       If g1.isvoordriewieligvoertuig = True Then

                                           apkInfo.Voertuigsoorten &= "D"

                                       End If

                                       If g1.isvoorpersonenauto = True Then

                                           apkInfo.Voertuigsoorten &= "P"

                                       End If

                                       If g1.isvoorlandbosbouwvoertuig = True Then

                                           apkInfo.Voertuigsoorten &= "L"

                                       End If

                                       ' Defects with these codes are left out of the tree. The
                                       ' test is an exact match against each listed code, so codes
                                       ' such as "70" or "3;7" are kept.
                                       If Array.IndexOf("701;702;703;704;705;706;707;708;709".Split(";"c), apkInfo.Code) >= 0 Then
                                           'skip fake treearcade-codes
                                       Else

                                           ' Only kept codes get their info attached and are added
                                           ' to the list and under their parent, so excluded
                                           ' defects appear nowhere in the tree.
                                           gebrek.GebrekInfo = apkInfo
                                           response.Add(gebrek)
                                           tmp2.ChildNodes.Add(gebrek)

                                       End If

                                   Next

                               End If

                           Next

                       End If

                   Next

               End If

           Next

           Return response

       End Function

End Class
