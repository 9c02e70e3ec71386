' Base class that keeps the EbContext given at construction and exposes it read-only.
Namespace EasyBook
	Public Class EbObject
		Private m_context As EbContext

		Sub New(context As EbContext)
			m_context = context
		End Sub

		Public ReadOnly Property Context As EbContext
			Get
				Return m_context
			End Get
		End Property

	End Class
End Namespace
