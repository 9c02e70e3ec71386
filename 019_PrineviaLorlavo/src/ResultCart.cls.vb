' Bundles a cart result for COM callers: an articles array, a nested ResultOrder and an error
' text. Reading ErrorText returns the cart's own message first and otherwise the order's.
' Assigning resultOrder therefore lets order errors show through the cart without copying them.
Option Explicit On
Option Strict On

<ComClass()> Public Class ResultCart

    ''' <summary>
    ''' Starts as Nothing, so the articles property returns Nothing until an array is assigned.
    ''' </summary>
    Dim m_articles() As articles = Nothing
    Dim m_errorText As String = ""
    Dim m_resultOrder As ResultOrder = Nothing

    Public Property articles() As articles()
        Get
            Return m_articles
        End Get
        Set(value() As articles)
            m_articles = value
        End Set
    End Property

    Public Property ErrorText() As String
        Set(value As String)
            Me.m_errorText = value
        End Set
        Get
            ' Example: own text empty and order text set gives the order text. Own text empty with
            ' no order or an empty order text gives "", never Nothing.
            If Not String.IsNullOrEmpty(Me.m_errorText) Then
                Return Me.m_errorText
            ElseIf Me.m_resultOrder IsNot Nothing AndAlso Not String.IsNullOrEmpty(Me.m_resultOrder.ErrorText) Then
                Return Me.m_resultOrder.ErrorText
            Else
                Return ""
            End If
        End Get
    End Property

    Public Property resultOrder() As ResultOrder
        Set(value As ResultOrder)
            Me.m_resultOrder = value
        End Set
        Get
            Return Me.m_resultOrder
        End Get
    End Property

End Class
