' Carries a connection string, a content path and a logged-on user as plain settable values, so
' that they can be passed around together.
Namespace Business
	Public Class BusinessContext

#Region "Private Declarations"
		Private m_connectionString As String
		Private m_contentPath As String
		''' <summary>
		''' Stays Nothing until Logon is assigned, so readers of Logon must allow for no user.
		''' </summary>
		Private m_logon As Data.WebCatalog.DboUser
#End Region

#Region "Public Properties"
		''' <summary>
		''' Each setter stores its value unchecked, so Nothing or an empty string is kept as given.
		''' </summary>
		Public Property ConnectionString As String
			Get
				Return m_connectionString
			End Get
			Set(value As String)
				m_connectionString = value
			End Set
		End Property
		Public Property ContentPath As String
			Get
				Return m_contentPath
			End Get
			Set(value As String)
				m_contentPath = value
			End Set
		End Property
		Public Property Logon As Data.WebCatalog.DboUser
			Get
				Return m_logon
			End Get
			Set(value As Data.WebCatalog.DboUser)
				m_logon = value
			End Set
		End Property
#End Region

	End Class

End Namespace
