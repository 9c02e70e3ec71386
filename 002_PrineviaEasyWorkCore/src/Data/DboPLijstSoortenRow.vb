Imports Prinevia.Generic
Imports Prinevia.QuickORM

Namespace Data

    ''' <summary>
    ''' Typed wrapper around one PLijstSoorten DataRow. Each property reads and writes its column by
    ''' name through the ExtDataRowMapper base, so the column names in the strings must match the
    ''' table exactly.
    ''' </summary>
    <Serializable()>
    Public Class DboPLijstSoortenRow
        Inherits ExtDataRowMapper(Of DboPLijstSoortenRow)

        Public Property pls_ID As Integer
            Get
                Return MyBase.GetIntegerValue("pls_ID")
            End Get
            Set(value As Integer)
                ' The value is written and a change is raised only when it differs from the stored
                ' one, or when the base OverwriteMode forces it. VB's non-short-circuit Or
                ' evaluates the getter call even when OverwriteMode is True. For example, setting
                ' 5 over a stored 5 does nothing unless OverwriteMode is on.
                If MyBase.GetIntegerValue("pls_ID") <> value Or MyBase.OverwriteMode Then
                    MyBase.SetIntegerValue("pls_ID", value)
                    MyBase.NotifyPropertyChanged("pls_ID")
                End If
            End Set
        End Property

        Public Property pls_ParentID As Integer
            Get
                Return MyBase.GetIntegerValue("pls_ParentID")
            End Get
            Set(value As Integer)
                ' Same guard as pls_ID. Setting an unchanged parent id stays silent, so listeners
                ' only hear about real changes.
                If MyBase.GetIntegerValue("pls_ParentID") <> value Or MyBase.OverwriteMode Then
                    MyBase.SetIntegerValue("pls_ParentID", value)
                    MyBase.NotifyPropertyChanged("pls_ParentID")
                End If
            End Set
        End Property

        Public Property pls_Naam As String
            Get
                Return MyBase.GetStringValue("pls_Naam")
            End Get
            Set(value As String)
                ' The shared String.Equals accepts Nothing on either side. Nothing against Nothing
                ' counts as equal and skips the write, while Nothing against "" counts as
                ' different and writes.
                If Not String.Equals(GetStringValue("pls_Naam"), value) Or MyBase.OverwriteMode Then
                    MyBase.SetStringValue("pls_Naam", value)
                    MyBase.NotifyPropertyChanged("pls_Naam")
                End If
            End Set
        End Property

        Public Property pls_Omschrijving As String
            Get
                Return MyBase.GetStringValue("pls_Omschrijving")
            End Get
            Set(value As String)
                ' Unqualified OverwriteMode resolves to the same inherited member as
                ' MyBase.OverwriteMode in the other setters.
                If Not String.Equals(GetStringValue("pls_Omschrijving"), value) Or OverwriteMode Then
                    MyBase.SetStringValue("pls_Omschrijving", value)
                    MyBase.NotifyPropertyChanged("pls_Omschrijving")
                End If
            End Set
        End Property

        Public Property pls_SortOrder As Integer
            Get
                Return MyBase.GetIntegerValue("pls_SortOrder")
            End Get
            Set(value As Integer)
                ' The sort order is the column GetLijstsoortenOpNaam orders its results by, so
                ' changing it moves the row in those lists.
                If MyBase.GetIntegerValue("pls_SortOrder") <> value Or MyBase.OverwriteMode Then
                    MyBase.SetIntegerValue("pls_SortOrder", value)
                    MyBase.NotifyPropertyChanged("pls_SortOrder")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Byte column. The &lt;&gt; comparison works on the numeric byte values, so any change
        ''' from 0 to 1 or back triggers a write.
        ''' </summary>
        Public Property pls_Boekhouding As Byte
            Get
                Return MyBase.GetByteValue("pls_Boekhouding")
            End Get
            Set(value As Byte)
                If MyBase.GetByteValue("pls_Boekhouding") <> value Or MyBase.OverwriteMode Then
                    MyBase.SetByteValue("pls_Boekhouding", value)
                    MyBase.NotifyPropertyChanged("pls_Boekhouding")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Byte column with the same compare-then-write rule as pls_Boekhouding.
        ''' </summary>
        Public Property pls_Verborgen As Byte
            Get
                Return MyBase.GetByteValue("pls_Verborgen")
            End Get
            Set(value As Byte)
                If MyBase.GetByteValue("pls_Verborgen") <> value Or MyBase.OverwriteMode Then
                    MyBase.SetByteValue("pls_Verborgen", value)
                    MyBase.NotifyPropertyChanged("pls_Verborgen")
                End If
            End Set
        End Property

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Wraps an existing DataRow, so property reads and writes go to that row's columns rather
        ''' than a fresh one.
        ''' </summary>
        Public Sub New(dr As DataRow)
            MyBase.New(dr)
        End Sub

        Public Shared Function GetLijstsoortenOpNaam(connectionString As String, naam As String) As DataTable

            Dim sc As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT * FROM PLijstSoorten WHERE pls_Naam LIKE @p0 ORDER BY pls_SortOrder", naam)
            sc.ConnectionString = connectionString
            Return sc.GetDataTable

        End Function

    End Class


End Namespace
