Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports Prinevia.QuickORM
Imports Prinevia.QuickORM.Legacy


Namespace Data.WebCatalog

    ''' <summary>
    ''' Active-record mapping of the Users table, keyed by ID, linking a login to an
    ''' EasyTradeKlantID, branch and debtor number. Creation, lookup and the last-logon update all
    ''' run through stored procedures. Create depends on the lookup afterwards to return the stored
    ''' row.
    ''' </summary>
    <Serializable()> _
    <IxnotiaTableMapping("Users")> _
    Public Class DboUser
        Inherits IxnotiaActiveRecord(Of DboUser)

        Public Sub New()

        End Sub

#Region "Class Properties"


        Private m_ID As Integer
        <IxnotiaKeyMapping("ID")> Public Property ID() As Integer
            Get
                Return Me.m_ID
            End Get
            Set(ByVal value As Integer)
                Me.m_ID = value
            End Set
        End Property


        Private m_EasyTradeKlantID As Integer
        ''' <summary>
        ''' Together with EasyTradeDebiteur, this is the pair
        ''' FindByEasyTradeKlantIDAndEasyTradeDebiteur searches on.
        ''' </summary>
        <IxnotiaFieldMapping("EasyTradeKlantID", SqlDbType.Int)> Public Property EasyTradeKlantID() As Integer
            Get
                Return Me.m_EasyTradeKlantID
            End Get
            Set(ByVal value As Integer)
                Me.m_EasyTradeKlantID = value
            End Set
        End Property


        Private m_EasyTradeFiliaal As Integer
        ''' <summary>
        ''' Integer branch number. None of the methods here read or set it.
        ''' </summary>
        <IxnotiaFieldMapping("EasyTradeFiliaal", SqlDbType.Int)> Public Property EasyTradeFiliaal() As Integer
            Get
                Return Me.m_EasyTradeFiliaal
            End Get
            Set(ByVal value As Integer)
                Me.m_EasyTradeFiliaal = value
            End Set
        End Property


        Private m_EasyTradeDebiteur As Integer
        <IxnotiaFieldMapping("EasyTradeDebiteur", SqlDbType.Int)> Public Property EasyTradeDebiteur() As Integer
            Get
                Return Me.m_EasyTradeDebiteur
            End Get
            Set(ByVal value As Integer)
                Me.m_EasyTradeDebiteur = value
            End Set
        End Property


        Private m_Login As String
        <IxnotiaFieldMapping("Login", SqlDbType.NVarChar)> Public Property Login() As String
            Get
                Return Me.m_Login
            End Get
            Set(ByVal value As String)
                Me.m_Login = value
            End Set
        End Property


        Private m_Password As String
        <IxnotiaFieldMapping("Password", SqlDbType.NVarChar)> Public Property Password() As String
            Get
                Return Me.m_Password
            End Get
            Set(ByVal value As String)
                Me.m_Password = value
            End Set
        End Property


        Private m_naam As String
        <IxnotiaFieldMapping("Naam", SqlDbType.NVarChar)> Public Property Naam() As String
            Get
                Return Me.m_naam
            End Get
            Set(ByVal value As String)
                Me.m_naam = value
            End Set
        End Property


        Private m_accesslevel As Integer
        ''' <summary>
        ''' Integer access level. This class only stores it; no method here interprets the value.
        ''' </summary>
        <IxnotiaFieldMapping("Accesslevel", SqlDbType.Int)> Public Property Accesslevel() As Integer
            Get
                Return Me.m_accesslevel
            End Get
            Set(ByVal value As Integer)
                Me.m_accesslevel = value
            End Set
        End Property


        Private m_TestUser As Boolean
        ''' <summary>
        ''' SQL Bit maps to Boolean.
        ''' </summary>
        <IxnotiaFieldMapping("TestUser", SqlDbType.Bit)> Public Property TestUser() As Boolean
            Get
                Return Me.m_TestUser
            End Get
            Set(ByVal value As Boolean)
                Me.m_TestUser = value
            End Set
        End Property


        Private m_lastLogon As Date
        ''' <summary>
        ''' SetLastLogonTime passes only the user ID, so the time written here comes from the
        ''' database side, not from this process.
        ''' </summary>
        <IxnotiaFieldMapping("LastLogon", SqlDbType.DateTime)> Public Property LastLogon() As Date
            Get
                Return Me.m_lastLogon
            End Get
            Set(ByVal value As Date)
                Me.m_lastLogon = value
            End Set
        End Property


#End Region

#Region "Class Methods"


        ''' <summary>
        ''' Looks up a user by EasyTradeKlantID and debtor number. With no match it returns Nothing;
        ''' if several users share the pair, the first row the procedure returns is used.
        ''' </summary>
        Public Shared Function FindByEasyTradeKlantIDAndEasyTradeDebiteur(connectionString As String, EasyTradeKlantID As Integer, EasyTradeDebiteur As Integer) As DboUser

            Dim sc As New ExtSqlCommand("FindByEasyTradeKlantIDAndEasyTradeDebiteur", True)
            sc.ConnectionString = connectionString
            sc.AddSqlParameter("@EasyTradeKlantID", EasyTradeKlantID)
            sc.AddSqlParameter("@EasyTradeDebiteur", EasyTradeDebiteur)

            Dim au() As DboUser = New BriroZoContext(connectionString).GetFromExtSqlCommand(Of DboUser)(sc)
            Dim cnt As Integer = au.Count
            If cnt = 0 Then Return Nothing
            Return au(0)

        End Function

        ''' <summary>
        ''' Creates the user through CreateUser, then reads it back with the same customer and
        ''' debtor pair. This gives the caller the stored row, including the ID the database
        ''' assigned, which ExecuteNonQuery itself does not return. If a user with that pair already
        ''' existed, the first such row comes back. If nothing was stored, the result is Nothing.
        ''' </summary>
        Public Shared Function Create(connectionString As String, EasyTradeKlantID As Integer, EasyTradeDebiteur As Integer, Login As String, Password As String, Naam As String) As DboUser

            Dim sc As New ExtSqlCommand("CreateUser", True) With {
                    .ConnectionString = connectionString
                }
            sc.AddSqlParameter("@EasyTradeKlantID", EasyTradeKlantID)
            sc.AddSqlParameter("@EasyTradeDebiteur", EasyTradeDebiteur)
            sc.AddSqlParameter("@Login", Login)
            sc.AddSqlParameter("@Password", Password)
            sc.AddSqlParameter("@Naam", Naam)
            sc.ExecuteNonQuery()

            Return DboUser.FindByEasyTradeKlantIDAndEasyTradeDebiteur(connectionString, EasyTradeKlantID, EasyTradeDebiteur)

        End Function

        ''' <summary>
        ''' Updates the last-logon time of the user with this ID. No value is returned, and the
        ''' DboUser objects already in memory keep their old LastLogon.
        ''' </summary>
        Public Shared Sub SetLastLogonTime(connectionString As String, ID As Integer)

            Dim sc As New ExtSqlCommand("SetUserLastLogonTime", True) With {
                    .ConnectionString = connectionString
                }
            sc.AddSqlParameter("@ID", ID)
            sc.ExecuteNonQuery()

        End Sub


#End Region

    End Class

End Namespace
