''' <summary>
''' Holds a Filiaalnr and Ordernr pair, set directly or through the two-argument constructor, and
''' ToString prints both values in brackets.
''' </summary>
Public Class EwOrderId

    Public Property Filiaalnr As Integer
    Public Property Ordernr As Integer

    Public Sub New()

    End Sub

    Public Sub New(filiaalnr As Integer, ordernr As Integer)
        Me.Filiaalnr = filiaalnr
        Me.Ordernr = ordernr
    End Sub

    Public Overrides Function ToString() As String
        Return $"Filiaalnr [{Filiaalnr}] Ordernr [{Ordernr}]"
    End Function

End Class
