' Maps the EvtaTo database for LINQ to SQL through a DataContext that exposes nine tables or views
' as typed Table(Of T) properties and one database function as a method. Entity classes such as
' PlanningGebruiker take their table and columns from attributes, which the shared
' AttributeMappingSource reads. Their setters raise PropertyChanging before a write and
' PropertyChanged after it. The context listens to these events to track which entities must be
' updated when changes are submitted.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Reflection

Namespace dbEvtato

    ''' <summary>
    ''' Maps this context to the EvtaTo database. The table and function attributes below name
    ''' objects in its dbo schema.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.DatabaseAttribute(Name:="EvtaTo")> _
    Public Class dcEvtatoDataContext
        Inherits System.Data.Linq.DataContext

        ''' <summary>
        ''' Kept shared so attribute metadata is built once and reused by every context instance
        ''' created through the constructors that do not take their own mapping source.
        ''' </summary>
        Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New AttributeMappingSource

        ''' <summary>
        ''' Uses the built-in connection string; the other constructors take a connection string or
        ''' an open IDbConnection.
        ''' </summary>
        Public Sub New()
            MyBase.New("Data Source=sqlserver.example;Initial Catalog=EvtaTo;Integrated Security=True", mappingSource)
        End Sub

        Public Sub New(ByVal connection As String)
            MyBase.New(connection, mappingSource)
        End Sub

        Public Sub New(ByVal connection As System.Data.IDbConnection)
            MyBase.New(connection, mappingSource)
        End Sub

        ''' <summary>
        ''' Lets a caller supply another mapping source, such as an XmlMappingSource, in place of
        ''' the attributes on the entity classes.
        ''' </summary>
        Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
            MyBase.New(connection, mappingSource)
        End Sub

        Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
            MyBase.New(connection, mappingSource)
        End Sub

        ''' <summary>
        ''' Each table property delegates to GetTable(Of T). Queries on the returned table use this
        ''' context's connection and change tracking, and the entity's Table attribute supplies the
        ''' database object name.
        ''' </summary>
        Public ReadOnly Property PlanningGebruiker() As System.Data.Linq.Table(Of Data.PlanningGebruiker)
            Get
                Return Me.GetTable(Of Data.PlanningGebruiker)()
            End Get
        End Property

        Public ReadOnly Property WerkOrderHeader() As System.Data.Linq.Table(Of Data.WerkOrderHeader)
            Get
                Return Me.GetTable(Of Data.WerkOrderHeader)()
            End Get
        End Property

        Public ReadOnly Property CConstanten() As System.Data.Linq.Table(Of Data.CConstanten)
            Get
                Return Me.GetTable(Of Data.CConstanten)()
            End Get
        End Property

        Public ReadOnly Property Gebruikers() As System.Data.Linq.Table(Of Data.Gebruikers)
            Get
                Return Me.GetTable(Of Data.Gebruikers)()
            End Get
        End Property

        Public ReadOnly Property PlanningAfspraak() As System.Data.Linq.Table(Of Data.PlanningAfspraak)
            Get
                Return Me.GetTable(Of Data.PlanningAfspraak)()
            End Get
        End Property

        Public ReadOnly Property PlanningActiviteit() As System.Data.Linq.Table(Of Data.PlanningActiviteit)
            Get
                Return Me.GetTable(Of Data.PlanningActiviteit)()
            End Get
        End Property

        ''' <summary>
        ''' A view is exposed the same way as the tables; its rows come from the mapping on
        ''' View_PlanningAfspraak.
        ''' </summary>
        Public ReadOnly Property View_PlanningAfspraak() As System.Data.Linq.Table(Of Data.View_PlanningAfspraak)
            Get
                Return Me.GetTable(Of Data.View_PlanningAfspraak)()
            End Get
        End Property

        Public ReadOnly Property PlanningHerhaling() As System.Data.Linq.Table(Of Data.PlanningHerhaling)
            Get
                Return Me.GetTable(Of Data.PlanningHerhaling)()
            End Get
        End Property

        Public ReadOnly Property AVastGeg() As System.Data.Linq.Table(Of Data.AVastGeg)
            Get
                Return Me.GetTable(Of Data.AVastGeg)()
            End Get
        End Property

        ''' <summary>
        ''' The Function and Parameter attributes name dbo.GetPlanningAfsprakenOpDag and give each
        ''' argument's SQL type. Passing Nothing for a nullable argument sends SQL NULL.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.GetPlanningAfsprakenOpDag")> _
        Public Function GetPlanningAfsprakenOpDag(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="DateTime")> ByVal datum As System.Nullable(Of Date), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal filiaalnr As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal userid As System.Nullable(Of Integer)) As ISingleResult(Of Data.GetPlanningAfsprakenOpDagResult)
            ' ExecuteMethodCall reads the attributes from this method's own MethodInfo, so the
            ' argument values must be passed in the same order as the declared parameters.
            Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod, MethodInfo), datum, filiaalnr, userid)
            ' The ISingleResult can be enumerated only once; copy it to a list if the rows are
            ' needed more than once.
            Return CType(result.ReturnValue, ISingleResult(Of Data.GetPlanningAfsprakenOpDagResult))
        End Function

    End Class
End Namespace

Namespace dbEvtato.Data

    ''' <summary>
    ''' Its primary key is composite: both pg_AfspraakID and pg_UserID carry IsPrimaryKey, so one
    ''' row links one appointment ID to one user ID.
    ''' </summary>
    <Table(Name:="dbo.PlanningGebruiker")> _
    Public Class PlanningGebruiker
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Reused for every changing notification, because the event carries no property name and
        ''' so needs no new instance per call.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        ''' <summary>
        ''' Backing fields are named in the Column Storage settings, so LINQ to SQL fills them
        ''' directly when loading rows, without running the setters or raising events.
        ''' </summary>
        Private _pg_AfspraakID As Integer

        Private _pg_UserID As Integer

        Private _pg_Opmerking As String

        Public Sub New()
        End Sub

        <Column(Storage:="_pg_AfspraakID", DbType:="Int NOT NULL", IsPrimaryKey:=True)>
        Public Property pg_AfspraakID() As Integer
            Get
                Return Me._pg_AfspraakID
            End Get
            Set(ByVal value As Integer)
                ' Assigning an equal value returns early, so no events fire and the entity is not
                ' treated as changed.
                If ((Me._pg_AfspraakID = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._pg_AfspraakID = value
                    Me.SendPropertyChanged("pg_AfspraakID")
                End If
            End Set
        End Property

        <Column(Storage:="_pg_UserID", DbType:="Int NOT NULL", IsPrimaryKey:=True)>
        Public Property pg_UserID() As Integer
            Get
                Return Me._pg_UserID
            End Get
            Set(ByVal value As Integer)
                If ((Me._pg_UserID = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._pg_UserID = value
                    Me.SendPropertyChanged("pg_UserID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' CanBeNull False marks the column as not nullable in the mapping.
        ''' </summary>
        <Column(Storage:="_pg_Opmerking", DbType:="VarChar(500) NOT NULL", CanBeNull:=False)>
        Public Property pg_Opmerking() As String
            Get
                Return Me._pg_Opmerking
            End Get
            Set(ByVal value As String)
                ' String.Equals compares ordinally and is case-sensitive, so changing "a" to "A",
                ' or Nothing to an empty string, counts as a change.
                If ((String.Equals(Me._pg_Opmerking, value) = False) _
                            AndAlso (String.Equals(Me._pg_Opmerking, value) = False)) Then
                    ' PropertyChanging must fire before the field is written, so change tracking
                    ' can record the original values before the first modification.
                    Me.SendPropertyChanging()
                    Me._pg_Opmerking = value
                    Me.SendPropertyChanged("pg_Opmerking")
                End If
            End Set
        End Property

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanging()
            ' PropertyChangingEvent is the hidden field behind the PropertyChanging event; it is
            ' Nothing when no handler is attached.
            If Not PropertyChangingEvent Is Nothing Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            ' When no handler is attached, no PropertyChangedEventArgs is created.
            If Not PropertyChangedEvent Is Nothing Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

    End Class


End Namespace
