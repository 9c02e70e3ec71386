' Looks up a branch's web-service login (type, supplier number, URL, user name, password) in the
' database, using SQL text held in the resources, and keeps the result in this object's
' properties. An instance lookup runs either by service type or by supplier number. It fills the
' properties the row supplies and returns whether a row was found. The shared function only
' resolves a supplier number. Both instance lookups depend on the connection string set by a
' constructor.
Imports Prinevia.QuickORM
Imports Prinevia.EasyWork.Business
Imports Prinevia.Generic

Public Class WebserviceLeveranciers

#Region " Declarations "

    Private m_ConnectionString As String

#End Region

#Region " Consts  "

    ''' <summary>
    ''' None (-1) is the default of Type; members reach the SQL as their integer through CInt.
    ''' </summary>
    Public Enum WEBSERVICELEVERANCIERS
        None = -1
        Intersprint = 1
    End Enum

#End Region

#Region " Properties "

    Public Property Filiaalnr As Integer = 0

    Public Property Type As WEBSERVICELEVERANCIERS = WEBSERVICELEVERANCIERS.None

    Public Property LeveranciersNr As Integer = 0

    Public Property URL As String = ""

    Public Property Gebruikersnaam As String = ""

    Public Property Wachtwoord As String = ""

#End Region

#Region " Constructor "

    ''' <exclude/>
    Public Sub New(connectionString As String)
        Me.m_ConnectionString = connectionString
    End Sub

    ''' <exclude/>
    Public Sub New(connectionString As String, Filiaalnr As Integer, Type As WEBSERVICELEVERANCIERS)
        Me.m_ConnectionString = connectionString
        ' The lookup's Boolean is discarded, so with no matching row the login fields stay empty
        ' while Filiaalnr and Type already hold the arguments.
        Me.getLogin(Filiaalnr, Type)
    End Sub

#End Region

#Region " Methods "

    Public Shared Function GetLeverancierNr(soort As WEBSERVICELEVERANCIERS, ConnectionString As String) As Integer
        With New ExtSqlCommand(My.Resources.SqlStatements.GetLeverancierNrForWebservice, False, ConnectionString)
            ' The branch is fixed at 0 here, whatever branch the caller works with; when no row
            ' matches, the function returns 0.
            .AddSqlParameter("@filiaal", 0)
            .AddSqlParameter("@webleverancier", CInt(soort))

            Dim dr As DataRow = .GetFirstDataRow

            If dr IsNot Nothing Then
                Return dr("wsl_Leverancier")
            Else
                Return 0
            End If
        End With
    End Function

    Public Function getLoginViaLeverancier(Filiaalnr As Integer, Leveranciersnr As Integer) As Boolean
        Dim resultaat As Boolean = False

        With New ExtSqlCommand(My.Resources.SqlStatements.GetLoginByLeverancier, False, m_ConnectionString)
            ' These are set before the query runs, so they keep the requested values even when no
            ' row is found and False is returned.
            Me.Filiaalnr = Filiaalnr
            Me.LeveranciersNr = Leveranciersnr

            .AddSqlParameter("@filiaal", Me.Filiaalnr)
            .AddSqlParameter("@leverancier", Me.LeveranciersNr)

            Dim dr As DataRow = .GetFirstDataRow

            If dr IsNot Nothing Then
                ' The stored integer converts implicitly to the enum; a number with no named
                ' member is kept as it is.
                Me.Type = dr("wsl_Type")
                Me.URL = dr("wsl_URL")
                Me.Gebruikersnaam = dr("wsl_Gebruikersnaam")
                Me.Wachtwoord = dr("wsl_Wachtwoord")

                resultaat = True
            End If
        End With

        Return resultaat
    End Function

    Public Function getLogin() As Boolean
        ' Repeats the type lookup with the current Filiaalnr and Type, refreshing the supplier
        ' number, URL and credentials.
        Return Me.getLogin(Me.Filiaalnr, Me.Type)
    End Function

    Public Function getLogin(Filiaalnr As Integer, Type As WEBSERVICELEVERANCIERS) As Boolean
        Dim resultaat As Boolean = False

        With New ExtSqlCommand(My.Resources.SqlStatements.GetLoginByType, False, m_ConnectionString)
            Me.Filiaalnr = Filiaalnr
            Me.Type = Type

            .AddSqlParameter("@filiaal", Me.Filiaalnr)
            .AddSqlParameter("@type", CInt(Me.Type))

            Dim dr As DataRow = .GetFirstDataRow

            If dr IsNot Nothing Then
                Me.LeveranciersNr = dr("wsl_Leverancier")
                Me.URL = dr("wsl_URL")
                Me.Gebruikersnaam = dr("wsl_Gebruikersnaam")
                Me.Wachtwoord = dr("wsl_Wachtwoord")

                resultaat = True
            End If
        End With

        Return resultaat
    End Function

#End Region

End Class
