' Carries an order number and a buyer number, each -1 until a caller sets them.
Namespace Classes
Public Class StartBestelorderData
    Public Property Bestelordernr As Integer
    Public Property Inkopernr As Integer

    Public Sub New()
        Bestelordernr = -1
        Inkopernr = -1
    End Sub
End Class
End Namespace
