' Collects every DevExpress BaseEdit nested anywhere in a control tree, in depth-first order of
' the Controls collections.
Imports DevExpress.XtraEditors
Imports System.Windows.Forms

Namespace CustomRepositoryItem
Public NotInheritable Class EditorFinder
    Private Sub New()
    End Sub

    Public Shared Function FindEditors(ByVal drawControl As Control) As List(Of BaseEdit)
        Dim _editors As New List(Of BaseEdit)()

        ' A BaseEdit is treated as a leaf and its children are not searched. Any other control is
        ' recursed into, so an empty container adds nothing.
        For Each maybeEditor As Control In drawControl.Controls
            Dim possibleBaseEdit As BaseEdit = TryCast(maybeEditor, BaseEdit)
            If possibleBaseEdit IsNot Nothing Then
                _editors.Add(possibleBaseEdit)
            Else
                _editors.AddRange(FindEditors(maybeEditor))
            End If
        Next

        Return _editors
    End Function
End Class
End Namespace
