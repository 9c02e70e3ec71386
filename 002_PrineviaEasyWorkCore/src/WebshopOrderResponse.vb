''' <summary>
''' Carries an order outcome: a success flag and an optional order number. HeeftOrdernummer is true
''' only for a non-empty number, so a successful order can still lack one. ToString joins both with
''' a space, for example "True 123".
''' </summary>
Public Class WebshopOrderResponse
    Private _OK As Boolean
    Public Property OK() As Boolean
        Get
            Return _OK
        End Get
        Set(value As Boolean)
            _OK = value
        End Set
    End Property

    Private _Ordernummer As String
    Public Property Ordernummer() As String
        Get
            Return _Ordernummer
        End Get
        Set(value As String)
            _Ordernummer = value
        End Set
    End Property

    Public ReadOnly Property HeeftOrdernummer As Boolean
        Get
            Return Not String.IsNullOrEmpty(Ordernummer)
        End Get
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ok As Boolean, ordernummer As String)
        Me.OK = ok
        Me.Ordernummer = ordernummer
    End Sub

    Public Overrides Function ToString() As String
        Return String.Format("{0} {1}", Me.OK, Me.Ordernummer)
    End Function
End Class
