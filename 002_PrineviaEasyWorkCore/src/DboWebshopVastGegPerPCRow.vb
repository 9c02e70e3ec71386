' Maps the WebshopVastGegPerPC row that belongs to one computer name, computer user name, branch
' and webshop, and stores edits back through a dataset kept in _ds. GetActiveDataRow fetches that
' dataset and rebinds this same instance to the matching row, or to a new row when asked, so it
' must be called before the properties are edited and before HasChanges or StoreActiveDataRow are
' used. GetRow instead returns a separate mapper with no dataset kept, for reading only. Property
' setters write the linked row and notify when the value differs or OverwriteMode is on.
Imports Prinevia.QuickORM

<Serializable()> Public Class DboWebshopVastGegPerPCRow
    Inherits ExtDataRowMapper(Of DboWebshopVastGegPerPCRow)


#Region "Methods"
    ''' <summary>
    ''' Dataset from the last GetActiveDataRow call; HasChanges and StoreActiveDataRow work on it
    ''' and do nothing useful while it is Nothing.
    ''' </summary>
    Private _ds As ExtDataSet = Nothing

    ''' <summary>
    ''' Returns Me when a row is found or created, and Nothing when no row matches and createNewRow
    ''' is False; in that case _ds still holds the empty result, so HasChanges stays False.
    ''' </summary>
    Public Function GetActiveDataRow(ByVal connectionString As String, ByVal computernaam As String, ByVal computerGebruikersnaam As String, ByVal filiaalnr As Integer, ByVal WebshopID As Integer, Optional ByVal createNewRow As Boolean = False) As DboWebshopVastGegPerPCRow

        Dim result As DboWebshopVastGegPerPCRow = Nothing

        Dim sql As New ExtSqlCommand("SELECT * FROM WebshopVastGegPerPC WHERE wsvpc_ComputerNaam = @computernaam AND wsvpc_ComputerGebruikersNaam = @computergebruikersnaam AND wsvpc_Filiaalnr = @filiaalnr AND wsvpc_WebshopID = @webshopid", False, connectionString)
        sql.AddSqlParameter("@computernaam", computernaam)
        sql.AddSqlParameter("@computergebruikersnaam", computerGebruikersnaam)
        sql.AddSqlParameter("@filiaalnr", filiaalnr)
        sql.AddSqlParameter("@webshopid", WebshopID)

        _ds = sql.GetExtDataSet()

        If _ds IsNot Nothing Then
            If _ds.FirstRow IsNot Nothing Then
                'bestaande regel
                m_linkedDataRow = _ds.FirstRow
                result = Me
            Else
                'nieuwe regel
                If createNewRow Then
                    m_linkedDataRow = _ds.FirstTable.NewRow
                    ' Runs after the new row is linked and before any property is set, so it acts
                    ' on the new row.
                    MyBase.InitializeDBNullValues()

                    ' The ID is drawn from EwVolgnummer under the key WebshopVastGegPerPC, not
                    ' from the table.
                    Me.wsvpc_ID = EwVolgnummer.GetVolgnummer(connectionString, "WebshopVastGegPerPC")

                    Me.wsvpc_ComputerNaam = computernaam
                    Me.wsvpc_ComputerGebruikersNaam = computerGebruikersnaam
                    Me.wsvpc_Filiaalnr = filiaalnr
                    Me.wsvpc_WebshopID = WebshopID

                    ' Adding the filled row to the table marks it as added, so HasChanges becomes
                    ' True and StoreActiveDataRow has something to write.
                    _ds.FirstTable.Rows.Add(Me.LinkedDataRow())

                    result = Me
                End If
            End If

        End If

        Return result

    End Function

    Public ReadOnly Property HasChanges As Boolean
        Get
            If _ds IsNot Nothing Then
                Return _ds.HasChanges
            End If
            Return False
        End Get
    End Property

    Public Sub StoreActiveDataRow()

        If _ds IsNot Nothing Then
            ' Exceptions from Update are not caught here and reach the caller.
            _ds.Update()
        End If

    End Sub

    ''' <summary>
    ''' The mapper returned here is built from a single row and keeps no dataset, so calling
    ''' StoreActiveDataRow on it does nothing; use GetActiveDataRow when changes must be saved.
    ''' </summary>
    Public Shared Function GetRow(ByVal connectionString As String, ByVal computernaam As String, ByVal computerGebruikersnaam As String, ByVal filiaalnr As Integer, ByVal WebshopID As Integer) As DboWebshopVastGegPerPCRow

        Dim result As DboWebshopVastGegPerPCRow = Nothing

        Dim sql As New ExtSqlCommand("SELECT * FROM WebshopVastGegPerPC WHERE wsvpc_ComputerNaam = @computernaam AND wsvpc_ComputerGebruikersNaam = @computergebruikersnaam AND wsvpc_Filiaalnr = @filiaalnr AND wsvpc_WebshopID = @webshopid", False, connectionString)
        sql.AddSqlParameter("@computernaam", computernaam)
        sql.AddSqlParameter("@computergebruikersnaam", computerGebruikersnaam)
        sql.AddSqlParameter("@filiaalnr", filiaalnr)
        sql.AddSqlParameter("@webshopid", WebshopID)

        Dim dr As DataRow = sql.GetFirstDataRow()
        If dr IsNot Nothing Then
            result = New DboWebshopVastGegPerPCRow(dr)
        End If

        Return result

    End Function

#End Region

#Region "Propertys"
    Public Shared Function EmptyType() As Type
        Return GetType(DboWebshopVastGegPerPCRow)
    End Function

    Public Property wsvpc_ID() As Integer
        Get
            Return GetIntegerValue("wsvpc_ID")
        End Get

        Set(ByVal Value As Integer)
            If (GetIntegerValue("wsvpc_ID") <> Value) Or OverwriteMode Then
                SetIntegerValue("wsvpc_ID", Value)
                NotifyPropertyChanged("wsvpc_ID")
            End If
        End Set
    End Property

    Public Property wsvpc_ComputerNaam() As String
        Get
            Return GetStringValue("wsvpc_ComputerNaam")
        End Get

        Set(ByVal Value As String)
            ' String.Equals separates Nothing from "", so setting "" on a column that reads as
            ' Nothing counts as a change and notifies.
            If Not String.Equals(GetStringValue("wsvpc_ComputerNaam"), Value) Or OverwriteMode Then
                SetStringValue("wsvpc_ComputerNaam", Value)
                NotifyPropertyChanged("wsvpc_ComputerNaam")
            End If
        End Set
    End Property

    Public Property wsvpc_ComputerGebruikersNaam() As String
        Get
            Return GetStringValue("wsvpc_ComputerGebruikersNaam")
        End Get

        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("wsvpc_ComputerGebruikersNaam"), Value) Or OverwriteMode Then
                SetStringValue("wsvpc_ComputerGebruikersNaam", Value)
                NotifyPropertyChanged("wsvpc_ComputerGebruikersNaam")
            End If
        End Set
    End Property

    Public Property wsvpc_Filiaalnr() As Integer
        Get
            Return GetIntegerValue("wsvpc_Filiaalnr")
        End Get

        Set(ByVal Value As Integer)
            If (GetIntegerValue("wsvpc_Filiaalnr") <> Value) Or OverwriteMode Then
                SetIntegerValue("wsvpc_Filiaalnr", Value)
                NotifyPropertyChanged("wsvpc_Filiaalnr")
            End If
        End Set
    End Property

    Public Property wsvpc_WebshopID() As Integer
        Get
            Return GetIntegerValue("wsvpc_WebshopID")
        End Get

        Set(ByVal Value As Integer)
            If (GetIntegerValue("wsvpc_WebshopID") <> Value) Or OverwriteMode Then
                SetIntegerValue("wsvpc_WebshopID", Value)
                NotifyPropertyChanged("wsvpc_WebshopID")
            End If
        End Set
    End Property

    Public Property wsvpc_Klantnr() As String
        Get
            Return GetStringValue("wsvpc_Klantnr")
        End Get

        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("wsvpc_Klantnr"), Value) Or OverwriteMode Then
                SetStringValue("wsvpc_Klantnr", Value)
                NotifyPropertyChanged("wsvpc_Klantnr")
            End If
        End Set
    End Property

    Public Property wsvpc_Gebruikersnaam() As String
        Get
            Return GetStringValue("wsvpc_Gebruikersnaam")
        End Get

        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("wsvpc_Gebruikersnaam"), Value) Or OverwriteMode Then
                SetStringValue("wsvpc_Gebruikersnaam", Value)
                NotifyPropertyChanged("wsvpc_Gebruikersnaam")
            End If
        End Set
    End Property

    Public Property wsvpc_Wachtwoord() As String
        Get
            Return GetStringValue("wsvpc_Wachtwoord")
        End Get

        Set(ByVal Value As String)
            If Not String.Equals(GetStringValue("wsvpc_Wachtwoord"), Value) Or OverwriteMode Then
                SetStringValue("wsvpc_Wachtwoord", Value)
                NotifyPropertyChanged("wsvpc_Wachtwoord")
            End If
        End Set
    End Property

#End Region

#Region "Constructor"

    Public Sub New()
        MyBase.New()
        'NOP
    End Sub
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
        'NOP
    End Sub

#End Region

End Class
