' Identity receiver data: integer robNumber, name and a ROB_Address.
Imports System

Public Class ROB_Identityreceiver

  Public Property robNumber As Integer
  Public Property name As String
  Public Property address As ROB_Address

End Class
