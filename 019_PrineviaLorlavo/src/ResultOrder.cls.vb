' Carries the outcome of handling an order as COM-visible properties: aantalregelsverwerkt,
' orderverwerkt, orderid and ErrorText. Each property stores its value in a backing field with no
' validation.
Option Explicit On
Option Strict On

<ComClass()> Public Class ResultOrder

    Dim m_aantalregelsverwerkt As Integer = 0
    Dim m_orderverwerkt As Boolean = False
    ''' <summary>
    ''' Starts at -1, so an orderid never assigned reads as -1 rather than 0.
    ''' </summary>
    Dim m_orderid As Integer = -1
    ''' <summary>
    ''' ResultCart.ErrorText returns this value when the cart's own text is empty.
    ''' </summary>
    Dim m_errorText As String = ""

    Public Property aantalregelsverwerkt As Integer
        Get
            Return Me.m_aantalregelsverwerkt
        End Get
        Set(value As Integer)
            Me.m_aantalregelsverwerkt = value
        End Set
    End Property

    Public Property orderverwerkt As Boolean
        Get
            Return Me.m_orderverwerkt
        End Get
        Set(value As Boolean)
            Me.m_orderverwerkt = value
        End Set
    End Property

    Public Property orderid As Integer
        Get
            Return m_orderid
        End Get
        Set(value As Integer)
            m_orderid = value
        End Set
    End Property

    Public Property ErrorText As String
        Get
            Return m_errorText
        End Get
        Set(value As String)
            m_errorText = value
        End Set
    End Property

End Class
