' Lets the user move SelectieItem entries from a left list box to a right one and back, then turns
' the right list into output strings. Items pass between the lists as the same objects. On the way
' in, btnAdd_Click sets each item's Sortering, asking for a direction through a choice dialog when
' Soort is SqlSorteren. SelectieWaarde and OrderBySQL read only the right list, in its order, so
' the order of adds decides the order of fields.
Imports System.ComponentModel
Imports Prinevia.EasyCore.WinForms.Components

Public Class SelectieControl

    ''' <summary>
    ''' Standaard moves items without a direction; SqlSorteren asks for ascending or descending on
    ''' each add and is the only mode in which OrderBySQL returns text.
    ''' </summary>
    Public Enum SelectieSoort
        Standaard
        SqlSorteren
    End Enum
    Public Enum SelectieItemSortering
        Geen
        Oplopend
        Aflopend
    End Enum
    Public Class SelectieItem
        Public Property Naam As String
        Public Property Veld As String
        Public Property Sortering As SelectieItemSortering
        ''' <summary>
        ''' List boxes show items through ToString, so the direction is appended in the right list,
        ''' e.g. "Datum, Aflopend"; Geen shows only Naam.
        ''' </summary>
        Public Overrides Function ToString() As String
            Select Case Sortering
                Case SelectieItemSortering.Oplopend : Return Naam & ", " & "Oplopend"
                Case SelectieItemSortering.Aflopend : Return Naam & ", " & "Aflopend"
            End Select
            Return Naam
        End Function

    End Class

    <ParenthesizePropertyName>
    Public Property Soort As SelectieSoort = SelectieSoort.Standaard

    ''' <summary>
    ''' Upper limit on the number of items in the right list, checked before each add; with 9999 the
    ''' 10000th add shows the warning instead.
    ''' </summary>
    <ParenthesizePropertyName>
    Public Property MaxAantal As Integer = 9999

    ''' <summary>
    ''' Fills either list directly, without the limit check or the Sortering change that
    ''' btnAdd_Click applies, so the item keeps the Sortering it already has.
    ''' </summary>
    Public Sub AddItem(item As SelectieItem, Optional lijstLinks As Boolean = True)
        If lijstLinks Then
            lstSelectieL.Items.Add(item)
        Else
            lstSelectieR.Items.Add(item)
        End If
    End Sub
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If lstSelectieL.SelectedItem IsNot Nothing Then
            Dim oItem As SelectieItem = CType(lstSelectieL.SelectedItem, SelectieItem)
            ' The direction is set on the item object itself before it moves, so it travels with
            ' the item into the right list.
            If lstSelectieR.Items.Count < MaxAantal Then
                If Soort = SelectieSoort.SqlSorteren Then
                    If SorteerOplopend() Then
                        oItem.Sortering = SelectieItemSortering.Oplopend
                    Else
                        oItem.Sortering = SelectieItemSortering.Aflopend
                    End If
                Else
                    oItem.Sortering = SelectieItemSortering.Geen
                End If
                lstSelectieR.Items.Add(oItem)
                lstSelectieL.Items.Remove(oItem)
            Else
                ' IIf picks the singular for one: MaxAantal 1 gives "U kunt maximaal 1 item
                ' selecteren."
                EcMsgBox.Show($"U kunt maximaal {MaxAantal:0} {IIf(MaxAantal = 1, "item", "items")} selecteren.", MsgBoxStyle.Exclamation, "", Nothing, False)
            End If
        End If
    End Sub
    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If lstSelectieR.SelectedItem IsNot Nothing Then
            Dim oItem As SelectieItem = CType(lstSelectieR.SelectedItem, SelectieItem)
            ' In SqlSorteren mode the direction is cleared so the item shows as plain Naam again
            ' on the left; in Standaard mode it is already Geen.
            If Soort = SelectieSoort.SqlSorteren Then
                oItem.Sortering = SelectieItemSortering.Geen
            End If
            lstSelectieL.Items.Add(oItem)
            lstSelectieR.Items.Remove(oItem)
        End If
    End Sub

    ''' <summary>
    ''' Shows a modal choice with IDs 1 and 2; returns true only when the chosen ID is 1, and any
    ''' other result counts as descending.
    ''' </summary>
    Private Function SorteerOplopend() As Boolean
        Using oForm As New FrmKeuzeScherm("", "", True, True, False, False)
            oForm.Onderwerp = "Geef de sorteerrichting.."
            oForm.AddItem(1, "Oplopend", Nothing)
            oForm.AddItem(2, "Aflopend", Nothing)
            oForm.ShowDialog(ParentForm, -1, False)
            Return (oForm.GetResultaat.ID = 1)
        End Using
    End Function

    Protected Overrides Sub OnGotFocus(e As EventArgs)
        FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub

    ''' <summary>
    ''' Joins the Veld of each right-hand item in list order with ";" and strips the trailing
    ''' separator: "Naam" and "Datum" give "Naam;Datum", and an empty list gives "".
    ''' </summary>
    Public ReadOnly Property SelectieWaarde As String
        Get
            Dim sResult As String = ""
            For Each item As SelectieItem In lstSelectieR.Items
                sResult &= item.Veld & ";"
            Next
            If sResult.Length > 0 Then sResult = sResult.Substring(0, sResult.Length - 1)
            Return sResult
        End Get
    End Property
    ''' <summary>
    ''' Empty in Standaard mode or with no items; otherwise each Veld with ASC when Oplopend and
    ''' DESC for anything else, comma-separated in list order, e.g. "Naam ASC, Datum DESC". The
    ''' single-item branch gives the same text the loop would.
    ''' </summary>
    Public ReadOnly Property OrderBySQL As String
        Get
            Dim sResult As String = ""
            Dim sSortering As String = ""
            If Soort = SelectieSoort.SqlSorteren Then
                If lstSelectieR.Items.Count = 0 Then
                    sSortering = ""
                ElseIf lstSelectieR.Items.Count = 1 Then
                    If CType(lstSelectieR.Items(0), SelectieItem).Sortering = SelectieItemSortering.Oplopend Then
                        sSortering &= CType(lstSelectieR.Items(0), SelectieItem).Veld & " ASC"
                    Else
                        sSortering &= CType(lstSelectieR.Items(0), SelectieItem).Veld & " DESC"
                    End If
                Else
                    sSortering = ""
                    For i As Integer = 0 To lstSelectieR.Items.Count - 1
                        If i > 0 Then sSortering &= ", "
                        If CType(lstSelectieR.Items(i), SelectieItem).Sortering = SelectieItemSortering.Oplopend Then
                            sSortering &= CType(lstSelectieR.Items(i), SelectieItem).Veld & " ASC"
                        Else
                            sSortering &= CType(lstSelectieR.Items(i), SelectieItem).Veld & " DESC"
                        End If
                    Next
                End If
                sResult = sSortering
            End If
            Return sResult
        End Get
    End Property

End Class
