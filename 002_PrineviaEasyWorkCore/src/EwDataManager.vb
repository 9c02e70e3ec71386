Imports Prinevia.QuickORM
Imports Prinevia.QuickORM.Poco

'*********************************************************************************************************************
''' <summary>
''' De EwDataManager biedt een standaard opslag voor algemene data.
''' Deze algemene data omvat standaard data of andere instellingen, die voor het project nodig zijn.
''' Ook kunnen verschillende variaties op een CAO worden opgeslagen.
''' Deze data wordt uit de sql server geladen.
''' </summary>
Public Class EwDataManager

'*****************************************************************************************************************
' Eigen klasse EwDataRecord
'*****************************************************************************************************************

#Region "Eigen klasse EwDataRecord"

    ''' <summary>
    ''' LoadRecords reads SELECT * FROM EWData into this type, so these properties are expected
    ''' to mirror the column names of that table.
    ''' </summary>
    <TableName("EWData")> _
    Public Class EwDataRecord

#Region "Eigenschappen"

        ''' <summary>De unieke naam van het gegeven.</summary>
        Public Property ewd_Data As String

        ''' <summary>De waarde van het gegeven.</summary>
        Public Property ewd_Value As String

        ''' <summary>Namens de programmeur voor de programmeur: </summary>
        Public Property ewd_Opmerking As String

#End Region

    End Class

#End Region

    '*****************************************************************************************************************
    ' Self-declared singleton
    '*****************************************************************************************************************
#Region "Self-declared singleton"

    ''' <summary>
    ''' Self-declared Singleton
    ''' </summary>
    Private Shared _instance As EwDataManager

    ''' <summary>
    ''' Self-declared singleton
    ''' </summary>
    ''' <remarks>Het is met deze Instance een Property.</remarks>
    Public Shared ReadOnly Property Instance() As EwDataManager
        Get
            ' Created on first access, and the constructor loads the table right away, so the
            ' first call to Instance already queries the database.
            If _instance Is Nothing Then
                _instance = New EwDataManager
            End If

            Return _instance
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Een lijst van alle records
    ''' </summary>
    Private _records As List(Of EwDataRecord)

    ''' <summary>
    ''' De connectionstring waar de informatie uit geladen is.
    ''' </summary>
    Private _usedConnectionString As String

    ''' <summary>
    ''' De laatste keer dat de data uit de sql server geladen is.
    ''' </summary>
    Private _lastLoad As Date?

    '*****************************************************************************************************************
    ' Properties
    '*****************************************************************************************************************
#Region "Properties"

    ''' <summary>
    ''' De timeout na welke de data gereload moet worden.
    ''' zodat er altijd verse informatie beschikbaar is.
    ''' </summary>
    Public Property ReloadTimeout As Integer = 60

#End Region

    '*****************************************************************************************************************
    ' Constructor
    '*****************************************************************************************************************
#Region "Constructor"

    ''' <summary>
    ''' Protected, so outside code goes through Instance. If the connection string is empty at
    ''' this point, _records stays Nothing and GetRecord returns Nothing.
    ''' </summary>
    Protected Sub New()
        Me.LoadRecords()
    End Sub

#End Region

    '*****************************************************************************************************************
    ' CheckForReload
    '*****************************************************************************************************************
#Region "CheckForReload"

    Private Sub CheckForReload()
        ' Runs on every GetRecord, so data is refreshed only on lookup. ReloadTimeout is in
        ' seconds: with the default 60, a lookup 61 seconds after the last load reloads the
        ' table. A changed connection string reloads regardless of age.
        If _usedConnectionString <> EwConfigManager.Instance.MainConnectionString Then
            ' Reload als de connectionstring is veranderd.
            LoadRecords()

        ElseIf _lastLoad Is Nothing Then
            ' Reload als er nog niets geladen is
            LoadRecords()

        ElseIf (Date.Now - _lastLoad.Value).TotalSeconds > ReloadTimeout Then
            ' Reload na de reload-timeout
            LoadRecords()

        End If
    End Sub

#End Region

    '*****************************************************************************************************************
    ' LoadRecords
    '*****************************************************************************************************************
#Region "LoadRecords"

    Private Sub LoadRecords()
        ' Stored only after a successful query. With an empty string, _records and _lastLoad
        ' keep the values of the previous load.
        Dim connectionString As String = EwConfigManager.Instance.MainConnectionString

        If Not String.IsNullOrEmpty(connectionString) Then

            Dim fac As New DatabaseFactory(connectionString)
            Using db As IDatabase = fac.GetDatabase

                ' The whole table is replaced on each load. If the query throws, the exception
                ' reaches GetRecord, _records keeps its old list and _lastLoad is not updated.
                _records = db.Query(Of EwDataRecord)("SELECT * FROM EWData")
                _lastLoad = Date.Now
                _usedConnectionString = connectionString

            End Using

        End If
    End Sub

#End Region

    '*****************************************************************************************************************
    ' GetRecord
    '*****************************************************************************************************************
#Region "GetRecord"

    ''' <summary>
    ''' Geef een EwDataRecord die past bij de gegeven naam.
    ''' Voorbeeld: GetEwDataRecord("VasteCAONaam_2021") zou een record met de waarde "Vrijheidspecial" moeten opleveren.
    ''' </summary>
    ''' <param name="data">Het gevraagde gegeven.</param>
    ''' <returns>Het gevonden record, of nothing.</returns>
    Public Function GetRecord(data As String) As EwDataRecord
        CheckForReload()

        ' Returns Nothing when nothing is loaded or no record matches. SingleOrDefault throws
        ' InvalidOperationException when two records share the same ewd_Data.
        Return _records?.
                Where(Function(r) r.ewd_Data = data).
                Select(Function(r) r).
                SingleOrDefault
    End Function

#End Region

    '*****************************************************************************************************************
    ' Reload
    '*****************************************************************************************************************
#Region "Reload"

    ''' <summary>
    ''' Loads immediately, ignoring ReloadTimeout, so changes to EWData can be picked up before
    ''' the timeout runs out.
    ''' </summary>
    Public Sub Reload()
        LoadRecords()
    End Sub
#End Region


End Class
