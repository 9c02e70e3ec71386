''' <summary>
''' Produces ISolveNorCommand objects that all receive the factory's connection string, so callers
''' set the connection once and then supply only command text. The shared Create method builds a
''' factory that already holds a string. Each CreateCommand copies the string current at that moment
''' into a new SolveNorCommand, so changing ConnectionString later affects only commands created
''' afterwards.
''' </summary>
Public Interface ISolveNorCommandFactory
    Property ConnectionString As String
    Function CreateCommand(commandText As String) As ISolveNorCommand
    Function CreateCommand(commandText As String, storedProcedure As Boolean) As ISolveNorCommand
End Interface

Public Class SolveNorCommandFactory
    Implements ISolveNorCommandFactory

    Private m_connectionString As String

    Public Property ConnectionString As String Implements ISolveNorCommandFactory.ConnectionString
        Get
            Return m_connectionString
        End Get
        Set(value As String)
            m_connectionString = value
        End Set
    End Property

    Public Function CreateCommand(commandText As String) As ISolveNorCommand Implements ISolveNorCommandFactory.CreateCommand
        Return New SolveNorCommand(commandText) With {
            .ConnectionString = m_connectionString
        }
    End Function

    ''' <summary>
    ''' The flag is handed to the SolveNorCommand constructor; the one-argument overload leaves it
    ''' to that constructor's default.
    ''' </summary>
    Public Function CreateCommand(commandText As String, storedProcedure As Boolean) As ISolveNorCommand Implements ISolveNorCommandFactory.CreateCommand
        Return New SolveNorCommand(commandText, storedProcedure) With {
            .ConnectionString = m_connectionString
        }
    End Function

    Public Shared Function Create(connectionString As String) As ISolveNorCommandFactory
        Return New SolveNorCommandFactory() With {
            .ConnectionString = connectionString
        }
    End Function

End Class
