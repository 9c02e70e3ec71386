Imports System.Runtime.CompilerServices

''' <summary>
''' Plain holder for the connection and branch choice; values are stored unchecked and stay settable
''' afterwards.
''' </summary>
Public Class EwContext
    ''' <summary>
    ''' Verzameling van gegevens over het EW-product en de EW-gebruiker die tijdens de levenscyclus van de applicatie beschikbaar zijn.
    ''' </summary>
    ''' <param name="connectionString"></param>
    ''' <param name="filiaalkeuze"></param>
    ''' <param name="filiaalnr"></param>
    Public Sub New(ByVal connectionString As String, ByVal filiaalkeuze As Boolean, ByVal filiaalnr As Integer)
        Me.ConnectionString = connectionString
        Me.Filiaalkeuze = filiaalkeuze
        Me.Filiaalnr = filiaalnr

    End Sub

    Public Property ConnectionString As String
    Public Property Filiaalkeuze As Boolean
    Public Property Filiaalnr As Integer

End Class
