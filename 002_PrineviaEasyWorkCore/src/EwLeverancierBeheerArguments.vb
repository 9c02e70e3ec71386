''' <summary>
''' The class name differs from the file name. Defaults are supplier number 0 with both flags
''' False.
''' </summary>
Public Class EwLeverancierBeheerArguments

    ''' <summary>
    ''' Het te selecteren leveranciernummer
    ''' </summary>
    Public Property Leveranciernummer As Integer = 0

    ''' <summary>
    ''' Wanneer <code>True</code>, sluit het beheerscherm zaadal er een leverancier is gekozen.
    ''' </summary>
    Public Property SluitMeteen As Boolean = False

    ''' <summary>
    ''' Wanneer <code>True</code>, maakt het scherm direct een nieuwe leverancier aan bij het openen.
    ''' </summary>
    Public Property DirectNieuweLeverancierAanmaken As Boolean = False

End Class
