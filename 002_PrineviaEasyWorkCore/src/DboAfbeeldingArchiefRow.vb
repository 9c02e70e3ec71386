' Maps one row of the AfbeeldingArchief table onto typed properties, and each property reads and
' writes its column by name through the base mapper's typed accessors. Setters raise a change
' notification after writing. Except for the byte-array content, they skip both steps when the new
' value equals the stored one, unless OverwriteMode is on. Two shared lookups fetch a row either
' by the image id plus MD5 hash pair or by the Guid key, and they wrap the first matching DataRow
' or return Nothing.
Imports Prinevia.QuickORM

<Serializable>
Public Class DboAfbeeldingArchiefRow
    Inherits ExtDataRowMapper(Of DboAfbeeldingArchiefRow)

    Public Property aa_ID As Guid
        Get
            Return MyBase.GetGUIDValue("aa_ID")
        End Get
        Set(value As Guid)
            ' VB's Or does not short-circuit, so the current value is always read before
            ' OverwriteMode is tested; with OverwriteMode on, an unchanged value is still written
            ' and announced.
            If MyBase.GetGUIDValue("aa_ID") <> value Or MyBase.OverwriteMode Then
                MyBase.SetGUIDValue("aa_ID", value)
                MyBase.NotifyPropertyChanged("aa_ID")
            End If
        End Set
    End Property

    Public Property aa_AfbeeldingID As Integer
        Get
            Return MyBase.GetIntegerValue("aa_AfbeeldingID")
        End Get
        Set(value As Integer)
            If MyBase.GetIntegerValue("aa_AfbeeldingID") <> value Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("aa_AfbeeldingID", value)
                MyBase.NotifyPropertyChanged("aa_AfbeeldingID")
            End If
        End Set
    End Property

    Public Property aa_Md5Hash As String
        Get
            Return MyBase.GetStringValue("aa_Md5Hash")
        End Get
        Set(value As String)
            ' String.Equals is ordinal and case-sensitive, and Nothing equals only Nothing, so
            ' replacing Nothing with an empty string counts as a change and is written.
            If Not String.Equals(MyBase.GetStringValue("aa_Md5Hash"), value) Or MyBase.OverwriteMode Then
                MyBase.SetStringValue("aa_Md5Hash", value)
                MyBase.NotifyPropertyChanged("aa_Md5Hash")
            End If
        End Set
    End Property

    Public Property aa_Naam As String
        Get
            Return MyBase.GetStringValue("aa_Naam")
        End Get
        Set(value As String)
            If Not String.Equals(MyBase.GetStringValue("aa_Naam"), value) Or MyBase.OverwriteMode Then
                MyBase.SetStringValue("aa_Naam", value)
                MyBase.NotifyPropertyChanged("aa_Naam")
            End If
        End Set
    End Property

    Public Property aa_Inhoud As Byte()
        Get
            Return MyBase.GetByteArrayValue("aa_Inhoud")
        End Get
        Set(value As Byte())
            ' There is no comparison here, so every assignment writes the array and raises the
            ' notification, even when the same content is assigned again.
            MyBase.SetByteArrayValue("aa_Inhoud", value)
            MyBase.NotifyPropertyChanged("aa_Inhoud")
        End Set
    End Property

    Public Property aa_Created As Date
        Get
            Return MyBase.GetDateTimeValue("aa_Created")
        End Get
        Set(value As Date)
            If MyBase.GetDateTimeValue("aa_Created") <> value Or MyBase.OverwriteMode Then
                MyBase.SetDateTimeValue("aa_Created", value)
                MyBase.NotifyPropertyChanged("aa_Created")
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

    ''' <summary>
    ''' Zoekt op de primary key fields (2 total), immers 1 key or key combination may have only 1 record.
    ''' </summary>
    ''' <param type="Prinevia.QuickORM.IDbContext" name="db">Geopende database connectie</param>
    ''' <param type="Integer" name="afbeeldingId">Waarde voor de primary-key examplarly: [aa_AfbeeldingID]</param>
    ''' <param type="String" name="md5hash">Waarde voor de primary-key examplarly: [aa_Md5Hash]</param>
    ''' <returns>Returns een instance wanneer het record is gevonden, of <c>Nothing</c> wanneer niet gevonden.</returns>
    Public Overloads Shared Function GetByID(ByVal db As QuickORM.IDbContext, ByVal afbeeldingId As Integer, ByVal md5hash As String) As DboAfbeeldingArchiefRow
        ' The two values bind positionally to @p0 and @p1; if several rows match, only the first
        ' DataRow returned is used, and no match yields Nothing.
        Dim dr As DataRow = db.GetFirstDataRow("select * from [AfbeeldingArchief] where [aa_AfbeeldingID] = @p0 and [aa_Md5Hash] = @p1", afbeeldingId, md5hash)
        If dr Is Nothing Then
            Return Nothing
        Else
            Return New DboAfbeeldingArchiefRow(dr)
        End If
    End Function

    ''' <summary>
    ''' Zoekt op [aa_ID].
    ''' </summary>
    ''' <param name="connectionString">Database connectiestring</param>
    ''' <param name="id">Waarde voor [aa_ID]</param>
    ''' <returns>Returns een instance wanneer het record is gevonden, of <c>Nothing</c> wanneer niet gevonden.</returns>
    Public Overloads Shared Function GetByID(ByVal connectionString As String, ByVal id As Guid) As DboAfbeeldingArchiefRow
        Dim cmd = ExtSqlCommand.CreateWithParams("select * from [AfbeeldingArchief] where [aa_ID] = @p0", id)
        ' A fresh context is built from the connection string for this single query and is not
        ' kept, so each call goes through its own context.
        Dim dr As DataRow = New ExtDbContext(connectionString).GetFirstDataRow(cmd)
        If dr Is Nothing Then
            Return Nothing
        Else
            Return New DboAfbeeldingArchiefRow(dr)
        End If
    End Function
End Class
