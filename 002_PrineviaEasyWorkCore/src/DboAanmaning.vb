Imports System.Data.SqlClient
Imports Prinevia.QuickORM


''' <summary>
''' Mapper for one Aanmaning row, read and written through an IDbContext.
''' </summary>
Public Class DboAanmaning
    Inherits ExtDataRowObject

    ''' <summary>
    ''' The Guid that identifies the row: Create generates it in code before the insert, and GetByID
    ''' looks rows up by it.
    ''' </summary>
    Public Property am_ID As System.Guid
        Get
            Return GetGuid("am_ID")
        End Get
        Set
            ' NameOf keeps the notified property name in step with a rename. The column name is a
            ' separate string and does not follow.
            SetValue("am_ID", NameOf(am_ID), Value)
        End Set
    End Property
    Public Property am_Klantnr As Integer
        Get
            Return GetInteger("am_Klantnr")
        End Get
        Set
            SetValue("am_Klantnr", NameOf(am_Klantnr), Value)
        End Set
    End Property
    Public Property am_Omschrijving As String
        Get
            Return GetString("am_Omschrijving")
        End Get
        Set
            SetValue("am_Omschrijving", NameOf(am_Omschrijving), Value)
        End Set
    End Property
    Public Property am_Datum As DateTime
        Get
            Return GetDateTime("am_Datum")
        End Get
        Set
            SetValue("am_Datum", NameOf(am_Datum), Value)
        End Set
    End Property

    ''' <summary>
    ''' Inserts a row under a freshly generated Guid, then reads that row back, so the caller gets
    ''' an object built from the stored row rather than from the arguments.
    ''' </summary>
    Public Shared Function Create(db As IDbContext, klantnr As Integer, omschrijving As String, datum As DateTime) As DboAanmaning
        Dim newId As Guid = Guid.NewGuid
        ' The placeholders @p0 to @p3 are listed in the same order as the values passed on the
        ' next line, so reordering columns needs both lines changed.
        Dim sql As String = "INSERT INTO [dbo].[Aanmaning] ([am_ID],[am_Klantnr],[am_Omschrijving],[am_Datum]) VALUES(@p0, @p1, @p2, @p3)"
        db.ExecuteNonQuery(sql, newId, klantnr, omschrijving, datum)
        ' If the read-back finds no row, Create returns Nothing.
        Return GetByID(db:=db, id:=newId)
    End Function
    Public Shared Function GetByID(db As IDbContext, id As System.Guid) As DboAanmaning
        Dim dr As System.Data.DataRow = db.GetFirstDataRow("select * from Aanmaning where am_id = @p0", id)
        ' A missing row gives Nothing rather than an exception, so callers must check the result.
        If dr Is Nothing Then
            Return Nothing
        Else
            Return New DboAanmaning(dr)

        End If
    End Function


    ''' <summary>
    ''' Each property getter reads its value from the row passed in here.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
