' Maps rows of four database tables onto typed classes whose properties read and write columns
' through the ExtDataRowMapper base, and most setters raise a property-changed notification when
' they store a value. Shared lookup methods build a parameterized SQL query, wrap the first row or
' every row in the matching class, and return Nothing when no row comes back. The image row class
' turns stored byte arrays into Bitmap objects on every read and encodes a Bitmap back into bytes
' on assignment. The Autohistorie class adds a stateful path: GetCreateActiveRecord keeps the
' loaded dataset on the row, and UpdateActiveRecord needs that dataset to attach and save the row,
' so it only succeeds for rows obtained that way.
Imports Prinevia.QuickORM
Imports System.Xml
Imports System.Drawing
Imports System.ComponentModel


''' <summary>
''' Holds the PDF bytes for one order invoice, identified by the pair of Ofb_Filiaalnr and
''' Ofb_Faktuurnr.
''' </summary>
<Serializable>
Public Class DboOrderFaktuurBestandRow
    Inherits ExtDataRowMapper(Of DboOrderFaktuurBestandRow)
    ''' <summary>
    ''' Gives callers the Type of this row class without having to create an instance.
    ''' </summary>
    Public Shared Function EmptyType() As Type
        Return GetType(DboOrderFaktuurBestandRow)
    End Function
    
    ''' <summary>
    ''' Binds both numbers as SQL parameters, so for filiaalnr 3 and factuurnr 1001 the query
    ''' matches only rows with those exact values. TOP (1) without ORDER BY means that if several
    ''' rows match, the database decides which one is returned.
    ''' </summary>
    Public Shared Function GetDocument(connectionString As String, filiaalnr As Integer, factuurnr As Integer) As DboOrderFaktuurBestandRow
        Dim cmd As New ExtSqlCommand("SELECT TOP (1) * FROM OrderFaktuurBestand WHERE (Ofb_Filiaalnr = @filiaalnr) and (Ofb_Faktuurnr = @factuurnr)", False, connectionString)
        cmd.AddSqlParameter("filiaalnr", filiaalnr)
        cmd.AddSqlParameter("factuurnr", factuurnr)
    
        Dim dRow As DataRow = cmd.GetFirstDataRow
        If dRow Is Nothing Then
            Return Nothing
        Else
            Return New DboOrderFaktuurBestandRow(dRow)
        End If        
    End Function
    
    Public Property Ofb_Filiaalnr() As Int32
        Get
            Return GetIntegerValue("Ofb_Filiaalnr")
        End Get
        Set(value As Int32)
            ' Comparing before writing stops an assignment of the current value from raising a
            ' change notification, so bound controls are not refreshed for nothing.
            If GetIntegerValue("Ofb_Filiaalnr") <> value Then
                SetIntegerValue("Ofb_Filiaalnr", value)
                NotifyPropertyChanged("Ofb_Filiaalnr")
            End If
        End Set
    End Property
    
    Public Property Ofb_Faktuurnr() As Int32
        Get
            Return GetIntegerValue("Ofb_Faktuurnr")
        End Get
        Set(value As Int32)
            If GetIntegerValue("Ofb_Faktuurnr") <> value Then
                SetIntegerValue("Ofb_Faktuurnr", value)
                NotifyPropertyChanged("Ofb_Faktuurnr")
            End If
        End Set
    End Property
    
    Public Property Ofb_BestandPDF() As Byte()
        Get
            Return GetByteArrayValue("Ofb_BestandPDF")
        End Get
        Set(value As Byte())
            ' This setter has no comparison, so every assignment writes the array and raises a
            ' notification, even when the bytes are the same.
            SetByteArrayValue("Ofb_BestandPDF", value)
            NotifyPropertyChanged("Ofb_BestandPDF")
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
    
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub
End Class

''' <summary>
''' Stores images per kenteken value, with afbken_Volgorde deciding their order, and keeps a full
''' image and a separate thumbnail as encoded bytes in two columns.
''' </summary>
<Serializable>
Public Class DboAfbeeldingKentekenRow
    Inherits ExtDataRowMapper(Of DboAfbeeldingKentekenRow)
    
    Public Shared Function EmptyType() As Type
        Return GetType(DboAfbeeldingKentekenRow)
    End Function
    
    ''' <summary>
    ''' SELECT TOP (0) returns no rows but still brings back the table's columns, so NewRow gives a
    ''' detached row with the full schema. The row is not added to the table, and Nothing is
    ''' returned if no table comes back.
    ''' </summary>
    Public Shared Function GetEmptyRow(connectionString As String) As DboAfbeeldingKentekenRow
        Dim tbl As DataTable = (New ExtSqlCommand("SELECT TOP (0) * FROM AfbeeldingKenteken", False, connectionString)).GetDataTable()
        If tbl IsNot Nothing Then
            Return New DboAfbeeldingKentekenRow(tbl.NewRow)
        End If
        Return Nothing
    End Function
    
    ''' <summary>
    ''' Looks up a single image by its afbken_Guid and returns Nothing when the guid is not found.
    ''' </summary>
    Public Shared Function GetAfbeelding(connectionString As String, guid As Guid) As DboAfbeeldingKentekenRow
        Dim cmd As New ExtSqlCommand("SELECT TOP (1) * FROM AfbeeldingKenteken WHERE (afbken_Guid = @guid)", False, connectionString)
        cmd.AddSqlParameter("guid", guid)
        
        Dim dRow As DataRow = cmd.GetFirstDataRow
        If dRow Is Nothing Then
            Return Nothing
        Else
            Return New DboAfbeeldingKentekenRow(dRow)
        End If        
    End Function
    
    ''' <summary>
    ''' Returns all images for the kenteken in ascending afbken_Volgorde order. When nothing
    ''' matches, or no table comes back, the result is an empty list, never Nothing.
    ''' </summary>
    Public Shared Function GetAfbeeldingenByKenteken(connectionString As String, kenteken As String) As BindingList(Of DboAfbeeldingKentekenRow)
        Dim lst As BindingList(Of DboAfbeeldingKentekenRow) = New BindingList(Of DboAfbeeldingKentekenRow)()
        Dim cmd As New ExtSqlCommand("SELECT * FROM AfbeeldingKenteken WHERE (afbken_Kenteken = @kenteken) ORDER BY afbken_Volgorde", False, connectionString)
        cmd.AddSqlParameter("kenteken", kenteken)
        Dim tbl As DataTable = cmd.GetDataTable()
        If tbl IsNot Nothing Then
            For Each dRow As DataRow In tbl.Rows
                lst.Add(New DboAfbeeldingKentekenRow(dRow))
            Next
        End If
        Return lst
    End Function
    
    ''' <summary>
    ''' Selects only the thumbnail column of the row with the lowest afbken_Volgorde, which is the
    ''' first entry in the list from GetAfbeeldingenByKenteken. The column is read from the query
    ''' result, not through a mapped row.
    ''' </summary>
    Public Shared Function GetThumbnailForKenteken(connectionString As String, kenteken As String) As Bitmap
        Dim cmd As New ExtSqlCommand("SELECT TOP (1) afbken_Thumbnail FROM AfbeeldingKenteken WHERE (afbken_Kenteken = @kenteken) ORDER BY afbken_Volgorde", False, connectionString)
        cmd.AddSqlParameter("kenteken", kenteken)
    
        Dim dRow As DataRow = cmd.GetFirstDataRow
        ' The DBNull check must run before the cast to Byte(), because a NULL column holds
        ' DBNull.Value and that cast would throw.
        If dRow IsNot Nothing AndAlso dRow("afbken_Thumbnail") IsNot Nothing AndAlso Not DBNull.Value.Equals(dRow("afbken_Thumbnail")) Then
            ' The stream stays open because the bitmap reads from it for its whole lifetime.
            Dim ms As New System.IO.MemoryStream(CType(dRow("afbken_Thumbnail"), Byte()))
            Return New Bitmap(ms)
        Else
            Return Nothing
        End If        
    End Function
    
    ''' <summary>
    ''' Every read decodes the stored bytes into a new Bitmap, so two reads give two separate
    ''' objects. The setter writes the row column directly and raises no change notification.
    ''' </summary>
    Public Property afbken_Thumbnail() As Bitmap
        Get
            If LinkedDataRow IsNot Nothing AndAlso LinkedDataRow("afbken_Thumbnail") IsNot Nothing AndAlso Not IsDBNull("afbken_Thumbnail") Then
                ' The stream stays open because the bitmap reads from it for its whole lifetime.
                Dim ms As New System.IO.MemoryStream(CType(LinkedDataRow("afbken_Thumbnail"), Byte()))
                Return New Bitmap(ms)
            Else
                Return Nothing
            End If
        End Get
        Set(value As Bitmap)
            ' Assigning Nothing, or assigning while no row is linked, leaves the stored thumbnail
            ' as it was, so this setter cannot clear the column. Thumbnails are always encoded as
            ' PNG, whatever format the bitmap came from.
            If value IsNot Nothing AndAlso LinkedDataRow IsNot Nothing Then
                Using ms As New System.IO.MemoryStream
                    value.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                    LinkedDataRow("afbken_Thumbnail") = ms.ToArray
                End Using
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Follows the same read pattern as afbken_Thumbnail, but the setter keeps the bitmap's own
    ''' encoding instead of forcing PNG.
    ''' </summary>
    Public Property afbken_Image() As Bitmap
        Get
            If LinkedDataRow IsNot Nothing AndAlso LinkedDataRow("afbken_Image") IsNot Nothing AndAlso Not IsDBNull("afbken_Image") Then
                ' The stream stays open because the bitmap reads from it for its whole lifetime.
                Dim ms As New System.IO.MemoryStream(CType(LinkedDataRow("afbken_Image"), Byte()))
                Return New Bitmap(ms)
            Else
                Return Nothing
            End If
        End Get
        Set(value As Bitmap)
            If value IsNot Nothing AndAlso LinkedDataRow IsNot Nothing Then
                Using ms As New System.IO.MemoryStream
                    ' Keeps the source encoding, so the stored bytes use the format the bitmap
                    ' was loaded from. A bitmap built in memory is stored as PNG.
                    Dim fmt As System.Drawing.Imaging.ImageFormat = value.RawFormat
                    ' GDI+ has no encoder for MemoryBmp, so saving in that raw format would fail.
                    ' Comparing the Guid matches the format no matter which ImageFormat instance
                    ' RawFormat returns.
                    If fmt.Guid = System.Drawing.Imaging.ImageFormat.MemoryBmp.Guid Then fmt = System.Drawing.Imaging.ImageFormat.Png
                    value.Save(ms, fmt)
                    LinkedDataRow("afbken_Image") = ms.ToArray
                End Using
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Scales the full-size afbken_Image, not the stored thumbnail, into a box of maxWidth by
    ''' maxHeight using PictureScaler, aligned top-left with a transparent background. Returns
    ''' Nothing when the row has no image.
    ''' </summary>
    Public Function GetThumbnail(maxWidth As Integer, maxHeight As Integer) As Bitmap
        If LinkedDataRow IsNot Nothing AndAlso LinkedDataRow("afbken_Image") IsNot Nothing AndAlso Not IsDBNull("afbken_Image") Then
            Using ms As New System.IO.MemoryStream(CType(LinkedDataRow("afbken_Image"), Byte()))
                ' The integer limits become float dimensions, so 120 and 90 become a SizeF of
                ' 120.0 by 90.0.
                Dim maxDimensionSize As New SizeF(maxWidth, maxHeight)
                Dim pScaler As New Common.Imaging.PictureScaler(New Bitmap(ms), maxDimensionSize, Common.Imaging.PictureScaleMode.Fixed, ContentAlignment.TopLeft, Color.Transparent)
                Return pScaler.GetScaledImage()
            End Using
        Else
            Return Nothing
        End If
    End Function
    
    Public Property afbken_Guid() As Guid
        Get
            Return GetGUIDValue("afbken_Guid")
        End Get
        Set(value As Guid)
            If GetGUIDValue("afbken_Guid") <> value Then
                SetGUIDValue("afbken_Guid", value)
                NotifyPropertyChanged("afbken_Guid")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' VB's &lt;&gt; on strings treats Nothing and "" as equal, so assigning "" over a Nothing
    ''' value writes nothing and raises no notification. The other string setters in this class
    ''' behave the same way.
    ''' </summary>
    Public Property afbken_Kenteken() As String
        Get
            Return GetStringValue("afbken_Kenteken")
        End Get
        Set(value As String)
            If GetStringValue("afbken_Kenteken") <> value Then
                SetStringValue("afbken_Kenteken", value)
                NotifyPropertyChanged("afbken_Kenteken")
            End If
        End Set
    End Property
    
    Public Property afbken_Omschrijving() As String
        Get
            Return GetStringValue("afbken_Omschrijving")
        End Get
        Set(value As String)
            If GetStringValue("afbken_Omschrijving") <> value Then
                SetStringValue("afbken_Omschrijving", value)
                NotifyPropertyChanged("afbken_Omschrijving")
            End If
        End Set
    End Property
    
    Public Property afbken_Toelichting() As String
        Get
            Return GetStringValue("afbken_Toelichting")
        End Get
        Set(value As String)
            If GetStringValue("afbken_Toelichting") <> value Then
                SetStringValue("afbken_Toelichting", value)
                NotifyPropertyChanged("afbken_Toelichting")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This value sets the list order in GetAfbeeldingenByKenteken and decides which row's
    ''' thumbnail GetThumbnailForKenteken returns: the lowest one.
    ''' </summary>
    Public Property afbken_Volgorde() As Int32
        Get
            Return GetIntegerValue("afbken_Volgorde")
        End Get
        Set(value As Int32)
            If GetIntegerValue("afbken_Volgorde") <> value Then
                SetIntegerValue("afbken_Volgorde", value)
                NotifyPropertyChanged("afbken_Volgorde")
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
    
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub
End Class

''' <summary>
''' Maps a payment batch header. Each setter writes when the value differs or when the base class's
''' OverwriteMode is set, and the comment above each property gives the column's SQL type.
''' </summary>
<Serializable>
Public Class DboBoekBetaalHeaderRow
    Inherits ExtDataRowMapper(Of DboBoekBetaalHeaderRow)

Public Shared Function EmptyType() As Type
    Return GetType(DboBoekBetaalHeaderRow)
End Function
'	beph_filiaalnr smallint
Public Property beph_filiaalnr() As Int16
    Get
        Return GetShortValue("beph_filiaalnr")
    End Get
    Set(value As Int16)
        ' With OverwriteMode on, the setter writes and notifies even when the value is unchanged.
        ' When it is off, assigning the current value does nothing.
        If GetShortValue("beph_filiaalnr") <> value Or OverwriteMode Then
            SetShortValue("beph_filiaalnr", value)
            NotifyPropertyChanged("beph_filiaalnr")
        End If
    End Set
End Property
'	beph_Internbepnr integer
Public Property beph_Internbepnr() As Int32
    Get
        Return GetIntegerValue("beph_Internbepnr")
    End Get
    Set(value As Int32)
        If GetIntegerValue("beph_Internbepnr") <> value Or OverwriteMode Then
            SetIntegerValue("beph_Internbepnr", value)
            NotifyPropertyChanged("beph_Internbepnr")
        End If
    End Set
End Property
'	beph_BetaalDatum datetime
Public Property beph_BetaalDatum() As DateTime
    Get
        Return GetDateTimeValue("beph_BetaalDatum")
    End Get
    Set(value As DateTime)
        If GetDateTimeValue("beph_BetaalDatum") <> value Or OverwriteMode Then
            SetDateTimeValue("beph_BetaalDatum", value)
            NotifyPropertyChanged("beph_BetaalDatum")
        End If
    End Set
End Property
'	beph_Status int
Public Property beph_Status() As Int32
    Get
        Return GetIntegerValue("beph_Status")
    End Get
    Set(value As Int32)
        If GetIntegerValue("beph_Status") <> value Or OverwriteMode Then
            SetIntegerValue("beph_Status", value)
            NotifyPropertyChanged("beph_Status")
        End If
    End Set
End Property
'	beph_Omschrijving varchar(60)
Public Property beph_Omschrijving() As String
    Get
        Return GetStringValue("beph_Omschrijving")
    End Get
    Set(value As String)
        ' String.Equals tells Nothing apart from "", unlike the <> comparison used in the other
        ' classes, so here assigning "" over Nothing counts as a change and is written.
        If Not String.Equals(GetStringValue("beph_Omschrijving"), value) Or OverwriteMode Then
            SetStringValue("beph_Omschrijving", value)
            NotifyPropertyChanged("beph_Omschrijving")
        End If
    End Set
End Property
'	beph_Rekeningnr varchar(24)
Public Property beph_Rekeningnr() As String
    Get
        Return GetStringValue("beph_Rekeningnr")
    End Get
    Set(value As String)
        If Not String.Equals(GetStringValue("beph_Rekeningnr"), value) Or OverwriteMode Then
            SetStringValue("beph_Rekeningnr", value)
            NotifyPropertyChanged("beph_Rekeningnr")
        End If
    End Set
End Property
'	beph_Specificatienr varchar(60)
Public Property beph_Specificatienr() As String
    Get
        Return GetStringValue("beph_Specificatienr")
    End Get
    Set(value As String)
        If Not String.Equals(GetStringValue("beph_Specificatienr"), value) Or OverwriteMode Then
            SetStringValue("beph_Specificatienr", value)
            NotifyPropertyChanged("beph_Specificatienr")
        End If
    End Set
End Property
'	beph_CrednrVan integer
Public Property beph_CrednrVan() As Int32
    Get
        Return GetIntegerValue("beph_CrednrVan")
    End Get
    Set(value As Int32)
        If GetIntegerValue("beph_CrednrVan") <> value Or OverwriteMode Then
            SetIntegerValue("beph_CrednrVan", value)
            NotifyPropertyChanged("beph_CrednrVan")
        End If
    End Set
End Property
'	beph_CrednrTot integer
Public Property beph_CrednrTot() As Int32
    Get
        Return GetIntegerValue("beph_CrednrTot")
    End Get
    Set(value As Int32)
        If GetIntegerValue("beph_CrednrTot") <> value Or OverwriteMode Then
            SetIntegerValue("beph_CrednrTot", value)
            NotifyPropertyChanged("beph_CrednrTot")
        End If
    End Set
End Property

''' <summary>
''' Maps only status codes 0, 1 and 2 to fixed texts. Any other beph_Status value gives an empty
''' string, so for example status 1 gives "Batch inbehandeling" and status 5 gives "".
''' </summary>
Public ReadOnly Property StatusText() As String
    Get
        Select Case beph_Status
            Case 0
                Return "Batch openstaand"
            Case 1
                Return "Batch inbehandeling"
            Case 2
                Return "Batch afgehandeld"
            Case Else                    
                Return ""
        End Select
    End Get
End Property

Public Sub New()
    MyBase.New()
End Sub

Public Sub New(dr As DataRow)
    MyBase.New(dr)
End Sub

''' <summary>
''' Get row by field 'beph_InternBepnr'.
''' </summary>
''' <param name="dbSession"></param>
''' <param name="InternBepnr">Betaalbatch intern nr</param>
''' <returns>Record which has a field equal to ''InternBepnr'', or Nothing if no record is found</returns>
Public Shared Function GetByInternBepnr(dbSession As Prinevia.Common.Data.IDbSession, filiaalnr As Integer, internBepnr As Integer) As DboBoekBetaalHeaderRow
    ' A filiaalnr of -1 removes the branch condition, so the search covers every filiaalnr. With
    ' filiaalnr -1 and internBepnr 42, any row with beph_InternBepnr 42 can match. The SQL has no
    ' TOP or ORDER BY, so when several rows match, the session's first row is the one returned.
    Dim sql As String
    If filiaalnr = -1 Then
        sql = "Select * from BoekBetaalHeader where beph_InternBepnr = @internBepnr"
    Else
        sql = "Select * from BoekBetaalHeader where beph_FIliaalnr = @filiaalnr and beph_InternBepnr = @internBepnr"
    End If
    Dim cmd As Common.Data.DataCommand = Common.Data.DataCommand.Create(sql)
    
    ' The filiaalnr parameter is added only in the branch whose SQL text refers to @filiaalnr.
    If filiaalnr <> -1 Then cmd.AddParameter("filiaalnr", filiaalnr)

    cmd.AddParameter("internBepnr", internBepnr)

    Dim row As DataRow = dbSession.GetFirstDataRow(cmd)
    If row Is Nothing Then Return Nothing
    Return New DboBoekBetaalHeaderRow(row)
End Function

''' <summary>
''' Uses the same -1 rule, so with filiaalnr -1 the status changes on every header with that
''' internBepnr across all branches. Returns the value reported by the session's ExecuteNonQuery.
''' Already loaded DboBoekBetaalHeaderRow objects keep their old beph_Status.
''' </summary>
Public Shared Function UpdateStatus(dbSession As Prinevia.Common.Data.IDbSession, filiaalnr As Integer, internBepnr As Integer, status As Integer) As Integer
    Dim sql As String
    If filiaalnr = -1 Then
        sql = "Update BoekBetaalHeader set beph_Status = @status where beph_InternBepnr = @internBepnr"
    Else
        sql = "Update BoekBetaalHeader set beph_Status = @status where beph_FIliaalnr = @filiaalnr and beph_InternBepnr = @internBepnr"
    End If
    Dim cmd As Common.Data.DataCommand = Common.Data.DataCommand.Create(sql)

    If filiaalnr <> -1 Then cmd.AddParameter("filiaalnr", filiaalnr)

    cmd.AddParameter("internBepnr", internBepnr)
    cmd.AddParameter("status", status)

    Return dbSession.ExecuteNonQuery(cmd)
End Function

End Class

''' <summary>
''' Maps one vehicle history entry keyed by ah_ID. Besides plain loading, it offers an active-record
''' flow in which the row remembers the dataset it came from so that it can be saved later.
''' </summary>
<Serializable>
Public Class DboAutohistorieRow
    Inherits ExtDataRowMapper(Of DboAutohistorieRow)

    ''' <summary>
    ''' Set only by GetCreateActiveRecord. UpdateActiveRecord returns False while it is Nothing,
    ''' which is the case for rows built through GetEmptyRow or the constructors.
    ''' </summary>
    Friend Property ActiveDataSet() As ExtDataSet = Nothing
    
    Public Shared Function EmptyType() As Type
        Return GetType(DboAutohistorieRow)
    End Function
    
    ''' <summary>
    ''' Builds a detached row with the table's schema but no ActiveDataSet, so UpdateActiveRecord
    ''' cannot save a row created this way.
    ''' </summary>
    Public Shared Function GetEmptyRow(connectionString As String) As DboAutohistorieRow
        Dim tbl As DataTable = (New ExtSqlCommand("SELECT TOP (0) * FROM Autohistorie", False, connectionString)).GetDataTable()
        
        If tbl IsNot Nothing Then
            Return New DboAutohistorieRow(tbl.NewRow)
        End If
        
        Return Nothing
    End Function
    
    ''' <summary>
    ''' These are the values stored as integers in ah_Soort. There is no member for 0, so a row
    ''' whose ah_Soort is 0 converts to an unnamed enum value rather than failing.
    ''' </summary>
    Public Enum Regelsoort
        Eigen_document = 1
        Werkorder = 2
        Factuur = 3
        Offerte = 4
        Autoverkoop = 5
        Autoinkoop = 6
        Wijziging_eigenaar = 7
        Wijziging_bestuurder = 8
        Wijziging_bedrijf = 9
        RDW_tellerstand_registratie = 10
        RDW_APK_melding = 11
        RDW_raadplegen_voertuiggegevens = 12
        RDW_bedrijfsvoorraadbewijs = 13
        RDW_vrijwaringsbewijs = 14
        RDW_exportkentekenbewijs = 15
        RDW_kentekencard_overdrachtsverklaring = 16
        RDW_WOK_status = 17
        RDW_auto_demontage = 18
        Bandenwissel = 19
    End Enum
    
    ''' <summary>
    ''' Reads and writes the same ah_Soort column as an enum. The setter notifies under both
    ''' property names so bindings on either one refresh, whereas the plain ah_Soort setter notifies
    ''' only ah_Soort.
    ''' </summary>
    Public Property ah_SoortAsEnum() As Regelsoort
        Get
            Return CType(ah_Soort, Regelsoort)
        End Get
        Set(value As Regelsoort)
            If GetIntegerValue("ah_Soort") <> value Then
                SetIntegerValue("ah_Soort", value)
                NotifyPropertyChanged("ah_Soort")
                NotifyPropertyChanged("ah_SoortAsEnum")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Delete the record with the specified id. Returns true if the record was deleted.
    ''' </summary>
    Public Shared Function DeleteRecord(connectionString As String, id As Guid) As Boolean
        ' Returns True when the DELETE affected at least one row, and False when no row had that
        ' ah_ID. Loaded rows and datasets are not touched.
        Dim delCmd As ExtSqlCommand
        
        delCmd = New ExtSqlCommand("DELETE FROM Autohistorie WHERE (ah_ID = @id)", False, connectionString)
        
        delCmd.AddSqlParameter("id", id)
        
        Return delCmd.ExecuteNonQuery() > 0
    End Function
    
    ''' <summary>
    ''' Create a new active record. 
    ''' </summary>
    ''' <remarks>The record is added to the default dataset. 
    ''' The record will be updated when the Update() function is called on the dataset.</remarks>
    Public Shared Function CreateActiveRecord(connectionString As String) As DboAutohistorieRow
        ' Passes a fresh Guid with creation allowed, so the lookup normally finds nothing and a
        ' new detached row with that Guid as ah_ID is returned.
        Return GetCreateActiveRecord(connectionString, Guid.NewGuid(), True)
    End Function
    
    ''' <summary>
    ''' Get the active record for the specified variable(s). If no record is found, Nothing is returned.
    ''' </summary>
    Public Shared Function GetActiveRecord(connectionString As String, id As Guid) As DboAutohistorieRow            
        ' Passes allowCreateNew as False, so a missing ah_ID gives Nothing instead of a new row.
        Return GetCreateActiveRecord(connectionString, id, False)
    End Function

    ''' <summary>
    ''' Get the active record for the specified variable(s). Contrary to GetActiveRecord() is a new record is returned when no record is found.
    ''' The record is added to the default dataset. 
    ''' The record will be updated when the Update() function is called on the dataset.
    ''' </summary>
    Public Shared Function GetCreateActiveRecord(connectionString As String, id As Guid, allowCreateNew As Boolean) As DboAutohistorieRow
        Dim retVal As DboAutohistorieRow = Nothing
        Dim selCmd As ExtSqlCommand
        
        selCmd = New ExtSqlCommand("SELECT TOP (1) * FROM Autohistorie WHERE (ah_ID = @id)", False, connectionString)
        
        selCmd.AddSqlParameter("id", id)
        
        ' The dataset loaded here is the one stored in ActiveDataSet, so a later
        ' UpdateActiveRecord saves through this same dataset and its first table.
        Dim eds As ExtDataSet = selCmd.GetExtDataSet()
        If eds IsNot Nothing AndAlso eds.Tables(0) IsNot Nothing Then                
            ' When id is not Guid.Empty, three outcomes are possible: a found row is wrapped, a
            ' missing row becomes a new detached row with ah_ID set to id if creation is allowed,
            ' and otherwise Nothing is returned. FillDefaultSQLValues runs only in this branch.
            If id <> Guid.Empty Then
                ' Try to get the system fields from the db if required
                Dim tbl As DataTable = eds.Tables(0)
                ExtSqlGlobalFunctions.FillDefaultSQLValues(tbl, "Autohistorie", connectionString)
                If eds.Tables(0).Rows.Count = 0 AndAlso allowCreateNew = True Then
                    retVal = New DboAutohistorieRow(eds.Tables(0).NewRow)
                    retVal.ActiveDataSet = eds
                    ' Setting the key goes through the ah_ID setter, so a notification is raised.
                    ' The new row stays detached until UpdateActiveRecord adds it to the table.
                    retVal.ah_ID = id
                ElseIf eds.Tables(0).Rows.Count > 0 Then
                    retVal = New DboAutohistorieRow(eds.Tables(0).Rows(0))
                    retVal.ActiveDataSet = eds
                End If
            ElseIf allowCreateNew Then
                 ' Guid.Empty is never kept as a key. A new row in this branch gets a freshly
                 ' generated Guid, and without allowCreateNew the result is Nothing.
                 retVal = New DboAutohistorieRow(eds.Tables(0).NewRow)
                 retVal.ActiveDataSet = eds
                 retVal.ah_ID = Guid.NewGuid()
            End If
        End If
        Return retVal

    End Function

    ''' <summary>
    ''' If the row is obtained via the GetActiveRecord or GetCreateActiveRecord-function, Update() can be called to update
    ''' or create the underlying database record. The value True is returned if successful. False is returned if an error occurred.
    ''' </summary>
    ''' <remarks>Update() simply follows the same logic as VB.NET DataSet.TableAdapter.Update()</remarks>
    Public Function UpdateActiveRecord() As Boolean
        ' Returns False when the row has no ActiveDataSet, and also when adding or saving throws,
        ' because the exception is caught here.
        Dim result As Boolean = False
        
        If ActiveDataSet IsNot Nothing Then
            Try
                ' Add record if not added yet
                If LinkedDataRow.RowState = DataRowState.Detached Then
                    ActiveDataSet.Tables(0).Rows.Add(LinkedDataRow)
                End If
                
                ' Save
                ActiveDataSet.Update()
                ' Reached only when ActiveDataSet.Update returned without throwing.
                result = True
            Catch ex As Exception
                
            End Try
            
        End If
        
        Return result
    End Function
    
    ''' <summary>
    ''' This is the key that DeleteRecord and GetCreateActiveRecord use to find the row.
    ''' </summary>
    Public Property ah_ID() As Guid
        Get
            Return GetGUIDValue("ah_ID")
        End Get
        Set(value As Guid)
            If GetGUIDValue("ah_ID") <> value Then
                SetGUIDValue("ah_ID", value)
                NotifyPropertyChanged("ah_ID")
            End If
        End Set
    End Property
    
    Public Property ah_KentekenGUID() As Guid
        Get
            Return GetGUIDValue("ah_KentekenGUID")
        End Get
        Set(value As Guid)
            If GetGUIDValue("ah_KentekenGUID") <> value Then
                SetGUIDValue("ah_KentekenGUID", value)
                NotifyPropertyChanged("ah_KentekenGUID")
            End If
        End Set
    End Property
    
    Public Property ah_Tellerstand() As Int32
        Get
            Return GetIntegerValue("ah_Tellerstand")
        End Get
        Set(value As Int32)
            If GetIntegerValue("ah_Tellerstand") <> value Then
                SetIntegerValue("ah_Tellerstand", value)
                NotifyPropertyChanged("ah_Tellerstand")
            End If
        End Set
    End Property
    
    Public Property ah_TellerstandOvergenomen() As Boolean
        Get
            Return GetBooleanValue("ah_TellerstandOvergenomen")
        End Get
        Set(value As Boolean)
            If GetBooleanValue("ah_TellerstandOvergenomen") <> value Then
                SetBooleanValue("ah_TellerstandOvergenomen", value)
                NotifyPropertyChanged("ah_TellerstandOvergenomen")
            End If
        End Set
    End Property
    
    Public Property ah_Soort() As Int32
        Get
            Return GetIntegerValue("ah_Soort")
        End Get
        Set(value As Int32)
            If GetIntegerValue("ah_Soort") <> value Then
                SetIntegerValue("ah_Soort", value)
                NotifyPropertyChanged("ah_Soort")
            End If
        End Set
    End Property
    
    Public Property ah_Omschrijving() As String
        Get
            Return GetStringValue("ah_Omschrijving")
        End Get
        Set(value As String)
            If GetStringValue("ah_Omschrijving") <> value Then
                SetStringValue("ah_Omschrijving", value)
                NotifyPropertyChanged("ah_Omschrijving")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The setter does no comparison, so every assignment of an XmlDocument writes the column and
    ''' raises a notification.
    ''' </summary>
    Public Property ah_DataXML() As XmlDocument
        Get
            Return GetXMLValue("ah_DataXML")
        End Get
        Set(value As XmlDocument)
            SetXMLValue("ah_DataXML", value)
            NotifyPropertyChanged("ah_DataXML")
        End Set
    End Property
    
    Public Property ah_OpslagDatum() As DateTime
        Get
            Return GetDateTimeValue("ah_OpslagDatum")
        End Get
        Set(value As DateTime)
            If GetDateTimeValue("ah_OpslagDatum") <> value Then
                SetDateTimeValue("ah_OpslagDatum", value)
                NotifyPropertyChanged("ah_OpslagDatum")
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
    
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub
End Class
