''' <summary>
''' Carries the app version, connection string, Filiaalnr and Medewerkernr that EcObject-derived
''' classes receive.
''' </summary>
Public Class EcContext
  Public Property AppVersion As EcAppVersion
  Public Property ConnectionString As String
  Public Property Filiaalnr As Integer
  Public Property Medewerkernr As Integer
End Class
