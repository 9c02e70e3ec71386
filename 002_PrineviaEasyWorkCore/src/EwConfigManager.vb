''' <summary>
''' Holds the main connection string in one lazily created shared instance; the constructor is
''' protected, so callers go through Instance.
''' </summary>
Public Class EwConfigManager
    Private Shared _instance As EwConfigManager
    Public Property MainConnectionString As String

    Protected Sub New()

    End Sub

    Public Shared ReadOnly Property Instance As EwConfigManager
        Get
            If _instance Is Nothing Then
                _instance = New EwConfigManager
            End If
            Return _instance
        End Get
    End Property
End Class
