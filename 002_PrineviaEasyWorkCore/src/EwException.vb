''' <summary>
''' De EwException. 
''' Basis voor alle EwException-errors
''' </summary>
Public Class EwException
    Inherits Exception

    ''' <summary>
    ''' Initialiseer een nieuwe instantie.
    ''' </summary>
    Public Sub New()
        ' The constructors mirror the three standard Exception constructors.
        ' EwCrediterenException does not derive from this class.
        MyBase.New
    End Sub

    ''' <summary>
    ''' Initialiseer een nieuwe instantie.
    ''' </summary>
    ''' <param name="message">De foutmelding.</param>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    ''' <summary>
    ''' Initialiseer een nieuwe instantie.
    ''' </summary>
    ''' <param name="message">De foutmelding.</param>
    ''' <param name="innerException">De inner exception.</param>
    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

End Class
