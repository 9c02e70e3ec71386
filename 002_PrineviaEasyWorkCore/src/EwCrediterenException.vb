''' <summary>
''' Fout die optreedt bij het crediteren.
''' </summary>
Public Class EwCrediterenException
    Inherits Exception

    ''' <summary>
    ''' Initialiseer een nieuwe instantie.
    ''' </summary>
    ''' <param name="message">De foutmelding.</param>
    Public Sub New(ByVal message As String)
        ' Inherits Exception directly rather than EwException, so a handler that catches only
        ' EwException will not catch crediting errors.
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
