' Shared helpers for the EasyBook classes: a filter constant, tolerant text-to-Boolean parsing and
' an emptiness test for data sources.
Namespace EasyBook
    Public Class EbShared

        ''' <summary>Filter constant being used to signify all filialen</summary>
        Public Const ALLE_FILIALEN As Integer = -1

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Trims and lower-cases the text, then reads 1/true/ja/aan as True and 0/false/nee/uit as
        ''' False. Anything else returns defaultWaarde: "  JA " gives True, while "maybe" gives the
        ''' default. Passing Nothing throws, because Trim is called on it.
        ''' </summary>
        Public Shared Function String2Boolean(ByVal waarde As String, Optional ByVal defaultWaarde As Boolean = False) As Boolean
            Dim result As Boolean = defaultWaarde
            Dim w As String = waarde.Trim().ToLower()
            If w = "1" Then result = True
            If w = "true" Then result = True
            If w = "ja" Then result = True
            If w = "aan" Then result = True
            If w = "0" Then result = False
            If w = "false" Then result = False
            If w = "nee" Then result = False
            If w = "uit" Then result = False
            Return result
        End Function

        ''' <summary>
        ''' Only Nothing, or an IBindingList with Count 0, counts as empty; any other object is
        ''' reported as non-empty whatever it contains.
        ''' </summary>
        Public Shared Function DataSourceIsEmpty(ByVal datasource As Object) As Boolean
            If datasource Is Nothing Then
                Return True
            ElseIf TypeOf (datasource) Is System.ComponentModel.IBindingList AndAlso CType(datasource, System.ComponentModel.IBindingList).Count = 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Const OPTIONAL_DATE As Date = #1/1/1980#
    End Class
End Namespace
