''' <summary>
''' Event data for a pressed function key, with its source control and a Handled flag.
''' </summary>
Public Class UcFunctieToetsIngedruktEventArgs
    Inherits EventArgs
    Public Property Functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys
    Public Property Control As Control
    Public Property Handled As Boolean
End Class
