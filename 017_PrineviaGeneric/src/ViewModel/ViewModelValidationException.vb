' Exception for a failed view-model validation that can name the property involved; the
' message-only constructor leaves PropertyName as Nothing, the other sets its backing field
' directly.
Option Explicit On
Option Infer Off
Option Strict On

Namespace ViewModel

    ''' <summary>
    ''' Exception bij validatie
    ''' </summary>
    Public Class ViewModelValidationException
        Inherits Exception

        Public ReadOnly Property PropertyName As String

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, propertyName As String)
            MyBase.New(message)
            _propertyName = propertyName
        End Sub
    End Class
End Namespace
