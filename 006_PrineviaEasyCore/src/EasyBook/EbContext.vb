' An EcContext that also carries one EbDelegates instance, created with the context and exposed
' read-only through Delegates.
Namespace EasyBook
    Public Class EbContext
        Inherits EcContext

        Private m_delegates As New EbDelegates()

        Public Sub New()
        End Sub

        Public ReadOnly Property Delegates As EbDelegates
            Get
                Return m_delegates
            End Get
        End Property
    End Class
End Namespace
