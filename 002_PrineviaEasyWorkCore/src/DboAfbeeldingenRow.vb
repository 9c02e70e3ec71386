' Maps rows of the Afbeeldingen table to typed properties and provides shared queries for
' numbering, finding and listing images. Each property reads or writes one column through the
' inherited ExtDataRowMapper accessors and raises NotifyPropertyChanged with that column's name.
' The lookups take an IDbContext, or wrap a connection or connection string in an ExtDbContext.
' Each row they return is wrapped in a new DboAfbeeldingenRow. The PLijstLayoutAfbeeldingFiliaal
' table links images to layouts per plaf_Filiaalnr.
Imports System.Data.SqlClient
Imports System.Web.HttpServerUtility
Imports Prinevia.Common
Imports Prinevia.Common.ExtendedFunctions
Imports Prinevia.Generic.MainLib
Imports Prinevia.QuickORM
Imports System.Drawing

<Serializable()>
Public Class DboAfbeeldingenRow
    Inherits ExtDataRowMapper(Of DboAfbeeldingenRow)

    ''' <summary>
    ''' Stel een nieuw Afbeelding ID voor.
    ''' </summary>
    Public Shared Function GetNewAfbeeldingID(connectionstring As String) As Integer?
        Dim dr As DataRow
        ' Proposes the next ID as the highest afb_ID plus one, so a current maximum of 41 gives
        ' 42.
        dr = New ExtSqlCommand("SELECT MAX(afb_ID)+1 as NewID FROM Afbeeldingen", False, connectionstring).GetFirstDataRow()
        ' A missing row yields Nothing. On an empty table MAX returns NULL, and that value is
        ' handed to FixDBNullInt with 0 as the fallback.
        Return If(dr Is Nothing, CType(Nothing, Integer?), FixDBNullInt(dr("NewID"), 0))
    End Function


    Public Overloads Property afb_Naam() As String
        Get
            Return GetStringValue("afb_Naam")
        End Get
        Set(value As String)
            ' Writes and notifies only when the value differs, unless OverwriteMode forces the
            ' write. Or does not short-circuit, so both sides are always evaluated.
            If Not String.Equals(GetStringValue("afb_Naam"), value) Or OverwriteMode Then
                SetStringValue("afb_Naam", value)
                NotifyPropertyChanged("afb_Naam")
            End If
        End Set
    End Property

    Public Overloads Property afb_Afbeelding() As Byte()
        Get
            Return GetByteArrayValue("afb_Afbeelding")
        End Get
        Set(value As Byte())
            ' Unlike the name and ID setters, there is no comparison here, so every assignment
            ' writes and notifies.
            SetByteArrayValue("afb_Afbeelding", value)
            NotifyPropertyChanged("afb_Afbeelding")
        End Set
    End Property

    Public Overloads Property afb_AfbeeldingBitmap() As Bitmap
        Get
            ' Shares the afb_Afbeelding column with the byte array property, so both views read
            ' the same stored data. Its setter notifies under the column name, not under its own
            ' property name.
            Return GetBitmapValue("afb_Afbeelding")
        End Get
        Set(value As Bitmap)
            SetBitmapValue("afb_Afbeelding", value)
            NotifyPropertyChanged("afb_Afbeelding")
        End Set
    End Property

    Public Overloads Property afb_ID() As Integer
        Get
            Return GetIntegerValue("afb_ID")
        End Get
        Set(value As Integer)
            ' Same change-or-OverwriteMode rule as afb_Naam.
            If Not GetIntegerValue("afb_ID").Equals(value) Or OverwriteMode Then
                SetIntegerValue("afb_ID", value)
                NotifyPropertyChanged("afb_ID")
            End If
        End Set
    End Property

    '''<summary>
    '''Create a new instance.
    '''</summary>
    Public Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''Create a new instance using the specified DataRow.
    '''</summary>
    Public Sub New(ByVal dr As System.Data.DataRow)
        MyBase.New(dr)
    End Sub

    Public Shared Function AfbeeldingInUse(db As IDbContext, id As Integer) As Boolean
        ' Returns True when at least one link row references this image, whatever its filiaal
        ' number.
        Return (db.GetFirstDataRow("SELECT * FROM PLijstlayoutAfbeeldingFiliaal WHERE (plaf_AfbID = @p0)",
                                   id) IsNot Nothing)
    End Function

    Public Shared Function GetByAfbeeldingID(db As IDbContext, id As Integer) As DboAfbeeldingenRow
        Dim dr As DataRow = db.GetFirstDataRow("SELECT * FROM Afbeeldingen WHERE (afb_id = @p0)", id)
        If dr IsNot Nothing Then
            Return New DboAfbeeldingenRow(dr)
        End If
        Return Nothing
    End Function

    Public Shared Function GetAfbeeldingen(db As IDbContext) As List(Of DboAfbeeldingenRow)
        Dim dtr As DataTable
        Dim olist As New List(Of DboAfbeeldingenRow)
        ' Rows come back sorted by afb_Naam. A null table leaves the list empty instead of
        ' returning Nothing.
        dtr = db.GetDataTable("SELECT * FROM Afbeeldingen ORDER BY afb_Naam")
        If dtr IsNot Nothing Then
            For Each dr As DataRow In dtr.Rows
                olist.Add(New DboAfbeeldingenRow(dr))
            Next
        End If
        Return olist
    End Function

    Public Shared Function GetByAfbeeldingID(conn As ExtSqlConnection, filiaalnr As Integer, afbeeldingID As Integer) As DboAfbeeldingenRow
        ' This overload and the connection-string one only wrap their argument in an ExtDbContext
        ' and defer to the IDbContext version.
        Return GetByAfbeeldingID(New ExtDbContext(conn), filiaalnr, afbeeldingID)
    End Function

    Public Shared Function GetByAfbeeldingID(connectionString As String, filiaalnr As Integer, afbeeldingID As Integer) As DboAfbeeldingenRow
        Return GetByAfbeeldingID(New ExtDbContext(connectionString), filiaalnr, afbeeldingID)
    End Function
    Public Shared Function GetByAfbeeldingID(db As IDbContext, filiaalnr As Integer, afbeeldingID As Integer) As DboAfbeeldingenRow
        Dim sqltext As String = ""
        Dim dr As DataRow
        '
        AddStr(sqltext, "SELECT ")
        AddStr(sqltext, "      Afbeeldingen.*")
        AddStr(sqltext, "FROM")
        AddStr(sqltext, "      PLijstLayoutAfbeeldingFiliaal")
        AddStr(sqltext, "INNER JOIN")
        AddStr(sqltext, "      Afbeeldingen")
        AddStr(sqltext, "      ON")
        AddStr(sqltext, "            Afbeeldingen.afb_ID = PLijstLayoutAfbeeldingFiliaal.plaf_AfbID")
        AddStr(sqltext, "WHERE")
        ' Matches on the layout image ID rather than on afb_ID, then returns the Afbeeldingen row
        ' linked to it for the given filiaal.
        AddStr(sqltext, "      (plaf_LayoutAfbID = @p0)")
        AddStr(sqltext, "AND")
        AddStr(sqltext, "      (plaf_Filiaalnr = @p1)")
        ' Arguments bind by position, so afbeeldingID fills @p0 and filiaalnr fills @p1, the
        ' reverse of their order in the signature.
        dr = db.GetFirstDataRow(sqltext, afbeeldingID, filiaalnr)
        Return If(dr IsNot Nothing, New DboAfbeeldingenRow(dr), Nothing)
    End Function

    Public Shared Function GetEmptyType() As Type
        Return GetType(DboAfbeeldingenRow)
    End Function

End Class
