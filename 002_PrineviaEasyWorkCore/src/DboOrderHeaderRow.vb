' Maps one OrderHeader database row onto a typed object and adds shared query helpers around that
' table. The shared functions build parameterised ExtSqlCommand queries and run them either on a
' raw connection string or through an ExtDbContext. The single-row and list functions wrap each
' returned DataRow in a new DboOrderHeaderRow through the DataRow constructor. Two helpers instead
' read OrderDetail lines joined to BTWCodes and add up line totals and BTW amounts. The column
' properties read and write through the typed helpers of ExtDataRowMapper and call
' NotifyPropertyChanged only when the stored value really changes, also for the computed string
' properties that depend on a column.
Imports System.ComponentModel
Imports Prinevia.Common
Imports Prinevia.QuickORM
Imports Prinevia.EasyWork.Core.Enums
Imports Prinevia.EasyWork.Business
Imports Prinevia.GenericExtensions.Enums
Imports System.Linq
Imports Prinevia.Generic


''' <summary>
''' Serializable so instances can be passed through binary serialization; each property reads and
''' writes a named column of the wrapped row, so the column names used in the strings below must
''' match the OrderHeader table exactly.
''' </summary>
<Serializable()>
Public Class DboOrderHeaderRow
    Inherits ExtDataRowMapper(Of DboOrderHeaderRow)

    ''' <summary>
    ''' Shadows the shared EmptyType of the base mapper so that a call made through this class
    ''' reports DboOrderHeaderRow instead of the base's answer.
    ''' </summary>
    Public Shared Shadows Function EmptyType() As Type
        Return GetType(DboOrderHeaderRow)
    End Function

    ''' <summary>
    ''' Looks up one header by its combined key of filiaalnummer and ordernummer on a
    ''' caller-supplied connection string; returns Nothing when no row matches, so callers must test
    ''' the result before using it.
    ''' </summary>
    Public Shared Function GetWerkorder(connectionString As String, ordernummer As Integer, filiaalnummer As Integer) As DboOrderHeaderRow
        Dim rv As DboOrderHeaderRow = Nothing

        ' Parameters bind by position: @p0 receives filiaalnummer and @p1 receives ordernummer,
        ' which is the reverse of the order in the function signature.
        Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT * FROM OrderHeader WHERE oh_Filiaalnr = @p0 AND oh_Ordernr = @p1", filiaalnummer, ordernummer)
        cmd.ConnectionString = connectionString

        ' Only the first row is used; if the key were ever duplicated the remaining rows would be
        ' ignored silently.
        Dim dr As DataRow = cmd.GetFirstDataRow()
        If (Not dr Is Nothing) Then
            rv = New DboOrderHeaderRow(dr)
        End If

        Return rv
    End Function

    ''' <summary>
    ''' Returns every header that is not of soort Offerte and whose status is none of Faktuur,
    ''' FaktuurUitgedraaid or Offerte, oldest oh_Orderdatum first; the result is never Nothing, only
    ''' possibly empty.
    ''' </summary>
    Public Shared Function GetActieveWerkorders(db As ExtDbContext) As List(Of DboOrderHeaderRow)
        Dim rv As New List(Of DboOrderHeaderRow)

        ' Because SQL <> is not true for NULL, rows with a NULL oh_Soort or oh_Status are left out
        ' as well; the enum values are passed as parameters, so their underlying integers are what
        ' the database compares.
        Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT * FROM OrderHeader WHERE oh_Soort <> @p0 AND oh_Status <> @p1 AND oh_Status <> @p2 AND oh_Status <> @p3 ORDER BY oh_Orderdatum",
                                                        AtlSoortOrder.Offerte,
                                                        AtlOrderStatus.Faktuur,
                                                        AtlOrderStatus.FaktuurUitgedraaid,
                                                        AtlOrderStatus.Offerte)
        Dim dt As DataTable = db.GetDataTable(cmd)
        ' A missing table is treated the same as no matches, which keeps the empty-list guarantee
        ' for callers that loop over the result.
        If Not dt Is Nothing Then
            For Each dr As DataRow In dt.Rows
                rv.Add(New DboOrderHeaderRow(dr))
            Next
        End If

        Return rv
    End Function

    ''' <summary>
    ''' Same filter as GetActieveWerkorders, narrowed to one oh_Kenteken and excluding one order
    ''' number, typically so the order being edited is not listed against itself.
    ''' </summary>
    Public Shared Function GetWerkordersVoorKenteken(db As ExtDbContext, kenteken As String, ordernrUitsluiten As Integer) As List(Of DboOrderHeaderRow)
        Dim rv As New List(Of DboOrderHeaderRow)

        ' oh_Kenteken is matched by plain equality, so spacing and casing of kenteken must match
        ' what is stored unless the database collation ignores them; passing 0 for
        ' ordernrUitsluiten excludes nothing unless an order with number 0 exists.
        Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT * FROM OrderHeader WHERE oh_Soort <> @p0 AND oh_Status <> @p1 AND oh_Status <> @p2 AND oh_Status <> @p3 AND oh_Kenteken = @p4 AND oh_Ordernr <> @p5 ORDER BY oh_Orderdatum",
                                                        AtlSoortOrder.Offerte,
                                                        AtlOrderStatus.Faktuur,
                                                        AtlOrderStatus.FaktuurUitgedraaid,
                                                        AtlOrderStatus.Offerte,
                                                        kenteken,
                                                        ordernrUitsluiten)
        Dim dt As DataTable = db.GetDataTable(cmd)
        If Not dt Is Nothing Then
            For Each dr As DataRow In dt.Rows
                rv.Add(New DboOrderHeaderRow(dr))
            Next
        End If

        Return rv
    End Function

    ''' <summary>
    ''' Counterpart of GetWerkordersVoorKenteken for rows whose soort is Offerte, with the same
    ''' kenteken match and order-number exclusion, oldest first.
    ''' </summary>
    Public Shared Function GetOffertesVoorKenteken(db As ExtDbContext, kenteken As String, ordernrUitsluiten As Integer) As List(Of DboOrderHeaderRow)
        Dim rv As New List(Of DboOrderHeaderRow)

        ' Here oh_Soort must equal Offerte, and the third status excluded is Order instead of
        ' Offerte, so an offerte that has already become an order or invoice does not show up.
        Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT * FROM OrderHeader WHERE oh_Soort = @p0 AND oh_Status <> @p1 AND oh_Status <> @p2 AND oh_Status <> @p3 AND oh_Kenteken = @p4 AND oh_Ordernr <> @p5 ORDER BY oh_Orderdatum",
                                                        AtlSoortOrder.Offerte,
                                                        AtlOrderStatus.Faktuur,
                                                        AtlOrderStatus.FaktuurUitgedraaid,
                                                        AtlOrderStatus.Order,
                                                        kenteken,
                                                        ordernrUitsluiten)
        Dim dt As DataTable = db.GetDataTable(cmd)
        If Not dt Is Nothing Then
            For Each dr As DataRow In dt.Rows
                rv.Add(New DboOrderHeaderRow(dr))
            Next
        End If

        Return rv
    End Function

    ''' <summary>
    ''' Answers whether any OrderHeader row refers to the given vehicle; the Guid, when present,
    ''' takes precedence and kenteken is then not used at all.
    ''' </summary>
    Public Shared Function ExistsKentekenOpWerkorder(db As ExtDbContext, kenteken As String, kentekenGuid As Guid?) As Boolean
        Dim rv As Boolean = False

        Dim cmd As ExtSqlCommand = Nothing
        ' Example: a Guid plus kenteken "AB-12-CD" counts only rows with that oh_KentekenGuid,
        ' even if other rows carry the same text.
        If kentekenGuid.HasValue Then
            cmd = ExtSqlCommand.CreateWithParams("SELECT COUNT(*) AS aantal FROM OrderHeader WHERE oh_KentekenGuid = @p0", kentekenGuid.Value)

        ElseIf Not String.IsNullOrEmpty(kenteken) Then
            cmd = ExtSqlCommand.CreateWithParams("SELECT COUNT(*) AS aantal FROM OrderHeader WHERE oh_Kenteken = @p0", kenteken)
        End If

        ' With neither a Guid nor a kenteken no query is run and the result stays False.
        If Not cmd Is Nothing Then
            Dim dr As DataRow = db.GetFirstDataRow(cmd)
            ' A NULL or missing count falls back to 0, so any row reached here answers True only
            ' for a count of at least one.
            If Not dr Is Nothing AndAlso ConvertFunctions.FixDBNullInt(dr.Item("aantal"), 0) > 0 Then
                rv = True
            End If
        End If

        Return rv
    End Function

    ''' <summary>
    ''' Convenience overload for a Guid-only check; the empty string is never looked at because the
    ''' Guid branch wins.
    ''' </summary>
    Public Shared Function ExistsKentekenOpWerkorder(db As ExtDbContext, kentekenGuid As Guid) As Boolean
        Return ExistsKentekenOpWerkorder(db, String.Empty, kentekenGuid)
    End Function

    ''' <summary>
    ''' Convenience overload for a text-only check; Nothing becomes a Guid? without a value, so the
    ''' kenteken branch is taken, and an empty kenteken returns False without a query.
    ''' </summary>
    Public Shared Function ExistsKentekenOpWerkorder(db As ExtDbContext, kenteken As String) As Boolean
        Return ExistsKentekenOpWerkorder(db, kenteken, Nothing)
    End Function

    Public Shared Function ExistsWerkorder(connectionString As String, ordernummer As Integer, filiaalnummer As Integer) As Boolean
        Dim rv As Boolean = False

        Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT COUNT(oh_Filiaalnr) AS aantal FROM OrderHeader WHERE oh_Filiaalnr = @p0 AND oh_Ordernr = @p1", filiaalnummer, ordernummer)
        cmd.ConnectionString = connectionString
        Dim dr As DataRow = cmd.GetFirstDataRow()
        If Not dr Is Nothing AndAlso ConvertFunctions.FixDBNullInt(dr.Item("aantal"), 0) > 0 Then
            rv = True
        End If

        Return rv
    End Function

    ''' <summary>
    ''' Berekent het totaal bedrag incl. BTW van een werkorder.
    ''' </summary>
    ''' <param name="connectionString">De connection string om verbinding te maken met de database waarin de werkorder zich bevindt.</param>
    ''' <param name="ordernummer">Het ordernummer van de te berekenen werkorder.</param>
    ''' <param name="filiaalnummer">Het filiaalnummer van de te berekenen werkorder.</param>
    ''' <returns>Het berekende totaalbedrag incl. BTW.</returns>
    Public Shared Function GetWerkorderTotaalInclBTW(connectionString As String, ordernummer As Integer, filiaalnummer As Integer) As Decimal
        ' Starts at zero, so an order without matching detail lines, or a query that returns no
        ' table, yields 0 rather than an error.
        Dim rv As Decimal = 0D

        ' The INNER JOIN drops detail lines whose od_Btwcode has no entry in BTWCodes, and only
        ' lines with od_VerwerkingsID equal to EwVerwerkingSoort.Standaard are counted.
        Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT BTWCodes.btw_Percentage, OrderDetail.od_RegelTotaal FROM OrderDetail INNER JOIN BTWCodes ON OrderDetail.od_Btwcode = BTWCodes.btw_Btwcode WHERE od_Filiaalnr = @p0 AND od_Ordernr = @p1 AND od_VerwerkingsID = @p2", filiaalnummer, ordernummer, EwVerwerkingSoort.Standaard)
        cmd.ConnectionString = connectionString
        Dim dt As DataTable = cmd.GetDataTable()
        If Not dt Is Nothing Then
            For Each dr As DataRow In dt.Rows
                ' Each line is rounded to cents before being added: 10.00 at 21 gives 2.10 + 10.00
                ' = 12.10, while 0.333 at 9 gives 0.02997 + 0.333 = 0.36297, rounded to 0.36.
                ' Math.Round without a mode rounds halves to even, and NULL percentages or totals
                ' count as 0.
                rv += Math.Round((ConvertFunctions.FixDBNullDecimal(dr.Item("btw_Percentage"), 0D) * ConvertFunctions.FixDBNullDecimal(dr.Item("od_RegelTotaal"), 0D)) / 100D +
                                     ConvertFunctions.FixDBNullDecimal(dr.Item("od_RegelTotaal"), 0D),
                                  2)
            Next
        End If

        Return rv
    End Function

    ''' <summary>
    ''' Splits the Standaard detail lines of one order into turnover for btwcode 0, 1 and 2 plus the
    ''' BTW on codes 1 and 2, all returned through ByRef arguments; the Boolean reports only whether
    ''' a table came back.
    ''' </summary>
    Public Shared Function GetWerkorderOmzetEnBTW(connectionString As String, ordernummer As Integer, filiaalnummer As Integer,
                                                  ByRef omzetBTWNul As Decimal, ByRef omzetBTWLaag As Decimal, ByRef omzetBTWHoog As Decimal,
                                                  ByRef BTWLaag As Decimal, ByRef BTWHoog As Decimal) As Boolean
        Dim rv As Boolean = True

        ' Selects the same join and filter as GetWerkorderTotaalInclBTW, so lines with an unknown
        ' btwcode are left out here too.
        Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT btw_Percentage, od_Ordernr, od_Btwcode, od_RegelTotaal, od_VerwerkingsID, od_Aantal FROM OrderDetail INNER JOIN BTWCodes ON OrderDetail.od_Btwcode = BTWCodes.btw_Btwcode WHERE od_Filiaalnr = @p0 AND od_Ordernr = @p1 AND od_VerwerkingsID = @p2", filiaalnummer, ordernummer, EwVerwerkingSoort.Standaard)
        cmd.ConnectionString = connectionString

        ' The outputs are reset before the query, so callers always receive zeros rather than
        ' their own earlier values, including when False is returned.
        omzetBTWHoog = 0D
        omzetBTWLaag = 0D
        omzetBTWNul = 0D
        BTWHoog = 0D
        BTWLaag = 0D

        Dim dt As DataTable = cmd.GetDataTable()
        If Not dt Is Nothing Then
            For Each dr As DataRow In dt.Rows
                ' The split is chosen by the numeric btwcode, not by its percentage; lines with
                ' any code other than 0, 1 or 2 are skipped and add to no output.
                Select Case ConvertFunctions.FixDBNullInt(dr.Item("od_Btwcode"), 0)
                    ' Code 0 adds turnover only; its percentage is not read, so no BTW is produced
                    ' for it.
                    Case 0
                        omzetBTWNul += ConvertFunctions.FixDBNullDecimal(dr.Item("od_RegelTotaal"), 0D)

                    Case 1
                        omzetBTWLaag += ConvertFunctions.FixDBNullDecimal(dr.Item("od_RegelTotaal"), 0D)
                        ' BTW is kept unrounded per line, for example 10.00 at 9 adds 0.90 to
                        ' BTWLaag and 10.00 to omzetBTWLaag.
                        BTWLaag += ((ConvertFunctions.FixDBNullDecimal(dr.Item("btw_Percentage"), 0D) * ConvertFunctions.FixDBNullDecimal(dr.Item("od_RegelTotaal"), 0D)) / 100D)

                    Case 2
                        omzetBTWHoog += ConvertFunctions.FixDBNullDecimal(dr.Item("od_RegelTotaal"), 0D)
                        BTWHoog += ((ConvertFunctions.FixDBNullDecimal(dr.Item("btw_Percentage"), 0D) * ConvertFunctions.FixDBNullDecimal(dr.Item("od_RegelTotaal"), 0D)) / 100D)

                End Select
            Next

            ' Rounding happens once on the totals, unlike the per-line rounding in
            ' GetWerkorderTotaalInclBTW, so the two methods can differ by a few cents for the same
            ' order.
            omzetBTWHoog = Math.Round(omzetBTWHoog, 2)
            omzetBTWLaag = Math.Round(omzetBTWLaag, 2)
            omzetBTWNul = Math.Round(omzetBTWNul, 2)
            BTWHoog = Math.Round(BTWHoog, 2)
            BTWLaag = Math.Round(BTWLaag, 2)
        Else
            ' Only a missing table makes the result False; an order with zero matching lines still
            ' returns True with all outputs at 0.
            rv = False
        End If

        Return rv
    End Function

#Region "Extensibility"
    ''' <summary>
    ''' Builds a multi-line address block from the invoice fields, each part ending in a line break
    ''' except the last; a part whose fields are empty is left out entirely instead of leaving a
    ''' blank line.
    ''' </summary>
    Public ReadOnly Property FactuurAdresString As String
        Get
            Return "" &
                   IIf(String.IsNullOrEmpty(oh_Naam), "", oh_Naam + vbCrLf) &
                   IIf(String.IsNullOrWhiteSpace(oh_Adres + " " + oh_Nr), "", oh_Adres + " " + oh_Nr + vbCrLf) &
                   IIf(String.IsNullOrWhiteSpace(oh_Postcode + " " + oh_Plaats), "", oh_Postcode + " " + oh_Plaats + vbCrLf) &
                   IIf(String.IsNullOrEmpty(oh_Land), "", oh_Land + vbCrLf) &
                   IIf(String.IsNullOrEmpty(oh_Telefoonnr), "", "Tel: " + oh_Telefoonnr + vbCrLf) &
                   IIf(String.IsNullOrEmpty(oh_EMail), "", "E-mail: " + oh_EMail)
        End Get
    End Property

    ''' <summary>
    ''' Joins oh_Adres and oh_Nr with a space; when oh_Adres is empty the result is oh_Adres itself,
    ''' possibly Nothing, and oh_Nr is ignored.
    ''' </summary>
    Public ReadOnly Property StraatNummerString As String
        Get
            Dim rv As String = oh_Adres
            If Not String.IsNullOrEmpty(rv) Then
                ' Example: "Dorpsstraat" and "5" give "Dorpsstraat 5"; an empty oh_Nr leaves just
                ' "Dorpsstraat".
                rv = rv & IIf(String.IsNullOrEmpty(oh_Nr), "", " " + oh_Nr)
            End If

            Return rv
        End Get
    End Property

    ''' <summary>
    ''' Joins oh_Postcode and oh_Plaats; the space is added only when a postcode is present.
    ''' </summary>
    Public ReadOnly Property PostcodePlaatsString As String
        Get
            Dim rv As String = oh_Postcode
            ' Example: "1234 AB" and "Utrecht" give "1234 AB Utrecht"; no postcode gives
            ' "Utrecht"; a postcode with no plaats gives "1234 AB " with a trailing space.
            rv = rv & IIf(String.IsNullOrEmpty(rv), oh_Plaats, " " + oh_Plaats)

            Return rv
        End Get
    End Property

    ''' <summary>
    ''' Exposes oh_CorrType and oh_CorrKlantnr as one pair so they can be bound or assigned
    ''' together.
    ''' </summary>
    Public Property CorrTypeEnKlantnr As KeyValuePair(Of EwCorrType, Integer)
        Get
            ' The stored Byte is widened and cast to EwCorrType; such a cast does not check that
            ' the number is a defined member of the enum.
            Return New KeyValuePair(Of EwCorrType, Integer)(CType(CInt(Me.oh_CorrType), EwCorrType), Me.oh_CorrKlantnr)
        End Get
        Set
            Dim bChanged As Boolean = False
            ' Each half is compared and written separately, so only the changed columns are
            ' written and notified.
            If Me.oh_CorrKlantnr <> Value.Value Then
                ' Writes go straight through SetIntegerValue rather than through the column
                ' properties, so the extra notifications in those setters are not raised here;
                ' this setter raises its own instead.
                Me.SetIntegerValue("oh_CorrKlantnr", Value.Value)
                Me.NotifyPropertyChanged("oh_CorrKlantnr")
                bChanged = True
            End If

            If Me.oh_CorrType <> CByte(Value.Key) Then
                Me.SetIntegerValue("oh_CorrType", CInt(Value.Key))
                Me.NotifyPropertyChanged("oh_CorrType")
                bChanged = True
            End If

            ' The combined event is raised once, after both columns are updated, and only if at
            ' least one changed, so listeners see a consistent pair.
            If bChanged Then Me.NotifyPropertyChanged("CorrTypeEnKlantnr")
        End Set
    End Property

    ''' <summary>
    ''' The setters of oh_Naam, oh_Adres, oh_Nr, oh_Postcode, oh_Plaats, oh_Land, oh_Telefoonnr and
    ''' oh_EMail do not announce FactuurAdresString, so code that changes them must call this to
    ''' refresh bound displays.
    ''' </summary>
    Public Sub RefreshFactuurAdresString()
        Me.NotifyPropertyChanged("FactuurAdresString")
    End Sub

#End Region

#Region "Kolommen"
    ''' <summary>
    ''' Every column property below follows one pattern: the getter reads the named column through
    ''' the typed base helper, and the setter writes and notifies only when the new value differs
    ''' from the stored one, so assigning an unchanged value raises no event.
    ''' </summary>
    Public Property oh_Filiaalnr As Short
        Get
            Return Me.GetShortValue("oh_Filiaalnr")
        End Get
        Set(value As Short)
            If Me.GetShortValue("oh_Filiaalnr") <> value Then
                Me.SetShortValue("oh_Filiaalnr", value)
                Me.NotifyPropertyChanged("oh_Filiaalnr")
            End If
        End Set
    End Property

    Public Property oh_Ordernr As Integer
        Get
            Return Me.GetIntegerValue("oh_Ordernr")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_Ordernr") <> value Then
                Me.SetIntegerValue("oh_Ordernr", value)
                Me.NotifyPropertyChanged("oh_Ordernr")
            End If
        End Set
    End Property

    Public Property oh_Klantnr As Integer
        Get
            Return Me.GetIntegerValue("oh_Klantnr")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_Klantnr") <> value Then
                Me.SetIntegerValue("oh_Klantnr", value)
                Me.NotifyPropertyChanged("oh_Klantnr")
            End If
        End Set
    End Property

    Public Property oh_Klantsoort As Integer
        Get
            Return Me.GetIntegerValue("oh_Klantsoort")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_Klantsoort") <> value Then
                Me.SetIntegerValue("oh_Klantsoort", value)
                Me.NotifyPropertyChanged("oh_Klantsoort")
            End If
        End Set
    End Property

    Public Property oh_KlantsoortOmschrijving As String
        Get
            Return Me.GetStringValue("oh_KlantsoortOmschrijving")
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing and "" as equal, so setting "" on a column that
            ' reads back as Nothing, or the reverse, is seen as no change and nothing is written.
            If Me.GetStringValue("oh_KlantsoortOmschrijving") <> value Then
                Me.SetStringValue("oh_KlantsoortOmschrijving", value)
                Me.NotifyPropertyChanged("oh_KlantsoortOmschrijving")
            End If
        End Set
    End Property

    Public Property oh_Naam As String
        Get
            Return Me.GetStringValue("oh_Naam")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Naam") <> value Then
                Me.SetStringValue("oh_Naam", value)
                Me.NotifyPropertyChanged("oh_Naam")
            End If
        End Set
    End Property

    Public Property oh_ContactPers As String
        Get
            Return Me.GetStringValue("oh_ContactPers")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_ContactPers") <> value Then
                Me.SetStringValue("oh_ContactPers", value)
                Me.NotifyPropertyChanged("oh_ContactPers")
            End If
        End Set
    End Property

    Public Property oh_Adres As String
        Get
            Return Me.GetStringValue("oh_Adres")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Adres") <> value Then
                Me.SetStringValue("oh_Adres", value)
                Me.NotifyPropertyChanged("oh_Adres")
                ' StraatNummerString is computed from this column, so it is announced too;
                ' FactuurAdresString also uses it but is not announced here.
                Me.NotifyPropertyChanged("StraatNummerString")
            End If
        End Set
    End Property

    Public Property oh_Nr As String
        Get
            Return Me.GetStringValue("oh_Nr")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Nr") <> value Then
                Me.SetStringValue("oh_Nr", value)
                Me.NotifyPropertyChanged("oh_Nr")
                ' Same dependency as in oh_Adres: a new house number changes StraatNummerString.
                Me.NotifyPropertyChanged("StraatNummerString")
            End If
        End Set
    End Property

    Public Property oh_Postcode As String
        Get
            Return Me.GetStringValue("oh_Postcode")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Postcode") <> value Then
                Me.SetStringValue("oh_Postcode", value)
                Me.NotifyPropertyChanged("oh_Postcode")
                ' PostcodePlaatsString is derived from this column and oh_Plaats, so both setters
                ' announce it.
                Me.NotifyPropertyChanged("PostcodePlaatsString")
            End If
        End Set
    End Property

    Public Property oh_Plaats As String
        Get
            Return Me.GetStringValue("oh_Plaats")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Plaats") <> value Then
                Me.SetStringValue("oh_Plaats", value)
                Me.NotifyPropertyChanged("oh_Plaats")
                ' Announces PostcodePlaatsString for the same reason as oh_Postcode.
                Me.NotifyPropertyChanged("PostcodePlaatsString")
            End If
        End Set
    End Property

    Public Property oh_Land As String
        Get
            Return Me.GetStringValue("oh_Land")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Land") <> value Then
                Me.SetStringValue("oh_Land", value)
                Me.NotifyPropertyChanged("oh_Land")
            End If
        End Set
    End Property

    Public Property oh_CorrType As Byte
        Get
            Return Me.GetByteValue("oh_CorrType")
        End Get
        Set(value As Byte)
            ' The comparison is done on the raw Byte, so an enum value must fit in 0 to 255 when
            ' stored through this property.
            If Me.GetByteValue("oh_CorrType") <> value Then
                Me.SetByteValue("oh_CorrType", value)
                Me.NotifyPropertyChanged("oh_CorrType")
                ' Besides its own name this setter announces FactuurAdresString and the combined
                ' CorrTypeEnKlantnr pair, keeping that pair's bindings in step when the column is
                ' set directly.
                Me.NotifyPropertyChanged("FactuurAdresString")
                Me.NotifyPropertyChanged("CorrTypeEnKlantnr")
            End If
        End Set
    End Property

    Public Property oh_CorrKlantnr As Integer
        Get
            Return Me.GetIntegerValue("oh_CorrKlantnr")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_CorrKlantnr") <> value Then
                Me.SetIntegerValue("oh_CorrKlantnr", value)
                Me.NotifyPropertyChanged("oh_CorrKlantnr")
                ' Keeps the combined CorrTypeEnKlantnr pair in step when only the customer number
                ' is set directly.
                Me.NotifyPropertyChanged("CorrTypeEnKlantnr")
            End If
        End Set
    End Property

    Public Property oh_CorrNaam As String
        Get
            Return Me.GetStringValue("oh_CorrNaam")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_CorrNaam") <> value Then
                Me.SetStringValue("oh_CorrNaam", value)
                Me.NotifyPropertyChanged("oh_CorrNaam")
            End If
        End Set
    End Property

    Public Property oh_CorrTelefoonnr As String
        Get
            Return Me.GetStringValue("oh_CorrTelefoonnr")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_CorrTelefoonnr") <> value Then
                Me.SetStringValue("oh_CorrTelefoonnr", value)
                Me.NotifyPropertyChanged("oh_CorrTelefoonnr")
            End If
        End Set
    End Property

    Public Property oh_CorrEMail As String
        Get
            Return Me.GetStringValue("oh_CorrEMail")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_CorrEMail") <> value Then
                Me.SetStringValue("oh_CorrEMail", value)
                Me.NotifyPropertyChanged("oh_CorrEMail")
            End If
        End Set
    End Property

    Public Property oh_CorrAdres As String
        Get
            Return Me.GetStringValue("oh_CorrAdres")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_CorrAdres") <> value Then
                Me.SetStringValue("oh_CorrAdres", value)
                Me.NotifyPropertyChanged("oh_CorrAdres")
            End If
        End Set
    End Property

    Public Property oh_CorrNr As String
        Get
            Return Me.GetStringValue("oh_CorrNr")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_CorrNr") <> value Then
                Me.SetStringValue("oh_CorrNr", value)
                Me.NotifyPropertyChanged("oh_CorrNr")
            End If
        End Set
    End Property

    Public Property oh_CorrPostcode As String
        Get
            Return Me.GetStringValue("oh_CorrPostcode")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_CorrPostcode") <> value Then
                Me.SetStringValue("oh_CorrPostcode", value)
                Me.NotifyPropertyChanged("oh_CorrPostcode")
            End If
        End Set
    End Property

    Public Property oh_CorrPlaats As String
        Get
            Return Me.GetStringValue("oh_CorrPlaats")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_CorrPlaats") <> value Then
                Me.SetStringValue("oh_CorrPlaats", value)
                Me.NotifyPropertyChanged("oh_CorrPlaats")
            End If
        End Set
    End Property

    Public Property oh_CorrLand As String
        Get
            Return Me.GetStringValue("oh_CorrLand")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_CorrLand") <> value Then
                Me.SetStringValue("oh_CorrLand", value)
                Me.NotifyPropertyChanged("oh_CorrLand")
            End If
        End Set
    End Property

    Public Property oh_Telefoonnr As String
        Get
            Return Me.GetStringValue("oh_Telefoonnr")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Telefoonnr") <> value Then
                Me.SetStringValue("oh_Telefoonnr", value)
                Me.NotifyPropertyChanged("oh_Telefoonnr")
            End If
        End Set
    End Property

    Public Property oh_AflDatumTijd As Date
        Get
            Return Me.GetDateTimeValue("oh_AflDatumTijd")
        End Get
        Set(value As Date)
            ' Date columns compare by full date and time, so a change in the time part alone is
            ' enough to write and notify.
            If Me.GetDateTimeValue("oh_AflDatumTijd") <> value Then
                Me.SetDateTimeValue("oh_AflDatumTijd", value)
                Me.NotifyPropertyChanged("oh_AflDatumTijd")
            End If
        End Set
    End Property

    Public Property oh_AfhalenBezorgen As String
        Get
            Return Me.GetStringValue("oh_AfhalenBezorgen")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_AfhalenBezorgen") <> value Then
                Me.SetStringValue("oh_AfhalenBezorgen", value)
                Me.NotifyPropertyChanged("oh_AfhalenBezorgen")
            End If
        End Set
    End Property

    Public Property oh_ReferentieKlant As String
        Get
            Return Me.GetStringValue("oh_ReferentieKlant")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_ReferentieKlant") <> value Then
                Me.SetStringValue("oh_ReferentieKlant", value)
                Me.NotifyPropertyChanged("oh_ReferentieKlant")
            End If
        End Set
    End Property

    Public Property oh_Krediettermijn As Integer
        Get
            Return Me.GetIntegerValue("oh_Krediettermijn")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_Krediettermijn") <> value Then
                Me.SetIntegerValue("oh_Krediettermijn", value)
                Me.NotifyPropertyChanged("oh_Krediettermijn")
            End If
        End Set
    End Property

    Public Property oh_Orderdatum As Date
        Get
            Return Me.GetDateTimeValue("oh_Orderdatum")
        End Get
        Set(value As Date)
            If Me.GetDateTimeValue("oh_Orderdatum") <> value Then
                Me.SetDateTimeValue("oh_Orderdatum", value)
                Me.NotifyPropertyChanged("oh_Orderdatum")
            End If
        End Set
    End Property

    Public Property oh_LaatsteMutatiedatum As Date
        Get
            Return Me.GetDateTimeValue("oh_LaatsteMutatiedatum")
        End Get
        Set(value As Date)
            If Me.GetDateTimeValue("oh_LaatsteMutatiedatum") <> value Then
                Me.SetDateTimeValue("oh_LaatsteMutatiedatum", value)
                Me.NotifyPropertyChanged("oh_LaatsteMutatiedatum")
            End If
        End Set
    End Property

    Public Property oh_TotaalbedragExclBtw As Decimal
        Get
            Return Me.GetDecimalValue("oh_TotaalbedragExclBtw")
        End Get
        Set(value As Decimal)
            If Me.GetDecimalValue("oh_TotaalbedragExclBtw") <> value Then
                Me.SetDecimalValue("oh_TotaalbedragExclBtw", value)
                Me.NotifyPropertyChanged("oh_TotaalbedragExclBtw")
            End If
        End Set
    End Property

    Public Property oh_Status As AtlOrderStatus
        Get
            ' The status is stored as an integer and cast to AtlOrderStatus without validation, so
            ' an undefined number is returned as is rather than raising an error.
            Return CType(Me.GetIntegerValue("oh_Status"), AtlOrderStatus)
        End Get
        Set(value As AtlOrderStatus)
            ' Comparison uses the integer form, matching how the value is stored and how the
            ' queries above compare oh_Status.
            If Me.GetIntegerValue("oh_Status") <> CInt(value) Then
                Me.SetIntegerValue("oh_Status", CInt(value))
                Me.NotifyPropertyChanged("oh_Status")
            End If
        End Set
    End Property

    Public Property oh_Soort As AtlSoortOrder
        Get
            ' Stored and compared as an integer like oh_Status; the queries above filter on this
            ' column against AtlSoortOrder.Offerte.
            Return CType(Me.GetIntegerValue("oh_Soort"), AtlSoortOrder)
        End Get
        Set(value As AtlSoortOrder)
            If Me.GetIntegerValue("oh_Soort") <> CInt(value) Then
                Me.SetIntegerValue("oh_Soort", CInt(value))
                Me.NotifyPropertyChanged("oh_Soort")
            End If
        End Set
    End Property

    Public Property oh_Verkopernr As Integer
        Get
            Return Me.GetIntegerValue("oh_Verkopernr")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_Verkopernr") <> value Then
                Me.SetIntegerValue("oh_Verkopernr", value)
                Me.NotifyPropertyChanged("oh_Verkopernr")
            End If
        End Set
    End Property

    Public Property oh_Verkopernaam As String
        Get
            Return Me.GetStringValue("oh_Verkopernaam")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Verkopernaam") <> value Then
                Me.SetStringValue("oh_Verkopernaam", value)
                Me.NotifyPropertyChanged("oh_Verkopernaam")
            End If
        End Set
    End Property

    Public Property oh_BTWBerekenen As Boolean
        Get
            Return Me.GetBooleanValue("oh_BTWBerekenen")
        End Get
        Set(value As Boolean)
            If Me.GetBooleanValue("oh_BTWBerekenen") <> value Then
                Me.SetBooleanValue("oh_BTWBerekenen", value)
                Me.NotifyPropertyChanged("oh_BTWBerekenen")
            End If
        End Set
    End Property

    Public Property oh_FaktInSerie As Boolean
        Get
            Return Me.GetBooleanValue("oh_FaktInSerie")
        End Get
        Set(value As Boolean)
            If Me.GetBooleanValue("oh_FaktInSerie") <> value Then
                Me.SetBooleanValue("oh_FaktInSerie", value)
                Me.NotifyPropertyChanged("oh_FaktInSerie")
            End If
        End Set
    End Property

    Public Property oh_ISOCode As String
        Get
            Return Me.GetStringValue("oh_ISOCode")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_ISOCode") <> value Then
                Me.SetStringValue("oh_ISOCode", value)
                Me.NotifyPropertyChanged("oh_ISOCode")
            End If
        End Set
    End Property

    Public Property oh_Koers As Decimal
        Get
            Return Me.GetDecimalValue("oh_Koers")
        End Get
        Set(value As Decimal)
            If Me.GetDecimalValue("oh_Koers") <> value Then
                Me.SetDecimalValue("oh_Koers", value)
                Me.NotifyPropertyChanged("oh_Koers")
            End If
        End Set
    End Property

    Public Property oh_InternRegelnr As Integer
        Get
            Return Me.GetIntegerValue("oh_InternRegelnr")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_InternRegelnr") <> value Then
                Me.SetIntegerValue("oh_InternRegelnr", value)
                Me.NotifyPropertyChanged("oh_InternRegelnr")
            End If
        End Set
    End Property

    Public Property oh_HFSPasnr As Integer
        Get
            Return Me.GetIntegerValue("oh_HFSPasnr")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_HFSPasnr") <> value Then
                Me.SetIntegerValue("oh_HFSPasnr", value)
                Me.NotifyPropertyChanged("oh_HFSPasnr")
            End If
        End Set
    End Property

    Public Property oh_RouteID As Integer
        Get
            Return Me.GetIntegerValue("oh_RouteID")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_RouteID") <> value Then
                Me.SetIntegerValue("oh_RouteID", value)
                Me.NotifyPropertyChanged("oh_RouteID")
            End If
        End Set
    End Property

    Public Property oh_RouteCode As String
        Get
            Return Me.GetStringValue("oh_RouteCode")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_RouteCode") <> value Then
                Me.SetStringValue("oh_RouteCode", value)
                Me.NotifyPropertyChanged("oh_RouteCode")
            End If
        End Set
    End Property

    Public Property oh_RouteNaam As String
        Get
            Return Me.GetStringValue("oh_RouteNaam")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_RouteNaam") <> value Then
                Me.SetStringValue("oh_RouteNaam", value)
                Me.NotifyPropertyChanged("oh_RouteNaam")
            End If
        End Set
    End Property

    Public Property oh_RouteTijd As Date
        Get
            Return Me.GetDateTimeValue("oh_RouteTijd")
        End Get
        Set(value As Date)
            If Me.GetDateTimeValue("oh_RouteTijd") <> value Then
                Me.SetDateTimeValue("oh_RouteTijd", value)
                Me.NotifyPropertyChanged("oh_RouteTijd")
            End If
        End Set
    End Property

    Public Property oh_Markering As Integer
        Get
            Return Me.GetIntegerValue("oh_Markering")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_Markering") <> value Then
                Me.SetIntegerValue("oh_Markering", value)
                Me.NotifyPropertyChanged("oh_Markering")
            End If
        End Set
    End Property

    Public Property oh_OrderkostenBerekenen As Boolean
        Get
            Return Me.GetBooleanValue("oh_OrderkostenBerekenen")
        End Get
        Set(value As Boolean)
            If Me.GetBooleanValue("oh_OrderkostenBerekenen") <> value Then
                Me.SetBooleanValue("oh_OrderkostenBerekenen", value)
                Me.NotifyPropertyChanged("oh_OrderkostenBerekenen")
            End If
        End Set
    End Property

    Public Property oh_Kenteken As String
        Get
            Return Me.GetStringValue("oh_Kenteken")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Kenteken") <> value Then
                Me.SetStringValue("oh_Kenteken", value)
                Me.NotifyPropertyChanged("oh_Kenteken")
            End If
        End Set
    End Property

    Public Property oh_KentekenGuid As Guid?
        Get
            ' Nullable Guid column: a missing value comes back as a Guid? without a value, which
            ' ExistsKentekenOpWerkorder treats as absent.
            Return Me.GetNGUIDValue("oh_KentekenGuid")
        End Get
        Set(value As Guid?)
            ' Nullable.Equals is used because <> on two Guid? values yields Nothing when either is
            ' empty and the If would then not run; Nullable.Equals treats two empty values as
            ' equal and an empty value against a Guid as different.
            If Not Nullable.Equals(Me.GetNGUIDValue("oh_KentekenGuid"), value) Then
                Me.SetNGUIDValue("oh_KentekenGuid", value)
                Me.NotifyPropertyChanged("oh_KentekenGuid")
            End If
        End Set
    End Property

    Public Property oh_Automerk As String
        Get
            Return Me.GetStringValue("oh_Automerk")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Automerk") <> value Then
                Me.SetStringValue("oh_Automerk", value)
                Me.NotifyPropertyChanged("oh_Automerk")
            End If
        End Set
    End Property

    Public Property oh_Autotype As String
        Get
            Return Me.GetStringValue("oh_Autotype")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Autotype") <> value Then
                Me.SetStringValue("oh_Autotype", value)
                Me.NotifyPropertyChanged("oh_Autotype")
            End If
        End Set
    End Property

    Public Property oh_Chasisnr As String
        Get
            Return Me.GetStringValue("oh_Chasisnr")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Chasisnr") <> value Then
                Me.SetStringValue("oh_Chasisnr", value)
                Me.NotifyPropertyChanged("oh_Chasisnr")
            End If
        End Set
    End Property

    Public Property oh_Kilometerstand As Integer
        Get
            Return Me.GetIntegerValue("oh_Kilometerstand")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_Kilometerstand") <> value Then
                Me.SetIntegerValue("oh_Kilometerstand", value)
                Me.NotifyPropertyChanged("oh_Kilometerstand")
            End If
        End Set
    End Property

    Public Property oh_GeplandeTijd As Date
        Get
            Return Me.GetDateTimeValue("oh_GeplandeTijd")
        End Get
        Set(value As Date)
            If Me.GetDateTimeValue("oh_GeplandeTijd") <> value Then
                Me.SetDateTimeValue("oh_GeplandeTijd", value)
                Me.NotifyPropertyChanged("oh_GeplandeTijd")
            End If
        End Set
    End Property

    Public Property oh_GeplandeTijdMinuten As Integer
        Get
            ' Returns the time of day of oh_GeplandeTijd in whole minutes since midnight; the date
            ' part is dropped, so 02:30 on any day gives 150.
            Return CInt((oh_GeplandeTijd - oh_GeplandeTijd.Date).TotalMinutes)
        End Get
        Set(value As Integer)
            ' Integer division and Mod split the minute count: 150 gives 2 hours and 30 minutes.
            Dim uren As Integer = value \ 60
            Dim minuten As Integer = value Mod 60
            ' The time is stored on a fixed date so only the time of day carries meaning; value
            ' must lie from 0 to 1439, because larger or negative values give an hour or minute
            ' the DateTime constructor rejects with an exception.
            oh_GeplandeTijd = New DateTime(1990, 1, 1, uren, minuten, 0)
            ' Announced after every assignment, even when the stored time did not change; the
            ' oh_GeplandeTijd setter announces its own name only on a real change.
            Me.NotifyPropertyChanged("oh_GeplandeTijdMinuten")
        End Set
    End Property

    Public Property oh_BestedeTijd As Date
        Get
            Return Me.GetDateTimeValue("oh_BestedeTijd")
        End Get
        Set(value As Date)
            If Me.GetDateTimeValue("oh_BestedeTijd") <> value Then
                Me.SetDateTimeValue("oh_BestedeTijd", value)
                Me.NotifyPropertyChanged("oh_BestedeTijd")
            End If
        End Set
    End Property

    Public Property oh_BestedeTijdMinuten As Integer
        Get
            ' Same minutes-since-midnight reading as oh_GeplandeTijdMinuten, applied to
            ' oh_BestedeTijd.
            Return CInt((oh_BestedeTijd - oh_BestedeTijd.Date).TotalMinutes)
        End Get
        Set(value As Integer)
            ' Same split and fixed date as the planned-time setter, so the same 0 to 1439 range
            ' applies; 75 becomes 01:15.
            oh_BestedeTijd = New DateTime(1990, 1, 1, value \ 60, value Mod 60, 0)
            Me.NotifyPropertyChanged("oh_BestedeTijdMinuten")
        End Set
    End Property

    Public Property oh_Notities As String
        Get
            Return Me.GetStringValue("oh_Notities")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_Notities") <> value Then
                Me.SetStringValue("oh_Notities", value)
                Me.NotifyPropertyChanged("oh_Notities")
            End If
        End Set
    End Property

    Public Property oh_EMail As String
        Get
            Return Me.GetStringValue("oh_EMail")
        End Get
        Set(value As String)
            If Me.GetStringValue("oh_EMail") <> value Then
                Me.SetStringValue("oh_EMail", value)
                Me.NotifyPropertyChanged("oh_EMail")
            End If
        End Set
    End Property

    Public Property oh_ROBNummer As Integer
        Get
            Return Me.GetIntegerValue("oh_ROBNummer")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_ROBNummer") <> value Then
                Me.SetIntegerValue("oh_ROBNummer", value)
                Me.NotifyPropertyChanged("oh_ROBNummer")
            End If
        End Set
    End Property

    Public Property oh_Passant As Boolean
        Get
            Return Me.GetBooleanValue("oh_Passant")
        End Get
        Set(value As Boolean)
            If Me.GetBooleanValue("oh_Passant") <> value Then
                Me.SetBooleanValue("oh_Passant", value)
                Me.NotifyPropertyChanged("oh_Passant")
            End If
        End Set
    End Property

    Public Property oh_AlvitecID As Integer
        Get
            Return Me.GetIntegerValue("oh_AlvitecID")
        End Get
        Set(value As Integer)
            If Me.GetIntegerValue("oh_AlvitecID") <> value Then
                Me.SetIntegerValue("oh_AlvitecID", value)
                Me.NotifyPropertyChanged("oh_AlvitecID")
            End If
        End Set
    End Property

    Public Property oh_AutoverkoopHeaderGuid As Guid?
        Get
            Return Me.GetNGUIDValue("oh_AutoverkoopHeaderGuid")
        End Get
        Set(value As Guid?)
            ' Same Nullable.Equals reasoning as oh_KentekenGuid, so clearing a set Guid or setting
            ' one on an empty column is detected as a change.
            If Not Nullable.Equals(Me.GetNGUIDValue("oh_AutoverkoopHeaderGuid"), value) Then
                Me.SetNGUIDValue("oh_AutoverkoopHeaderGuid", value)
                Me.NotifyPropertyChanged("oh_AutoverkoopHeaderGuid")
            End If
        End Set
    End Property

    Public Property oh_Factureerbaar As Boolean
        Get
            Return Me.GetBooleanValue("oh_Factureerbaar")
        End Get
        Set(value As Boolean)
            If Me.GetBooleanValue("oh_Factureerbaar") <> value Then
                Me.SetBooleanValue("oh_Factureerbaar", value)
                Me.NotifyPropertyChanged("oh_Factureerbaar")
            End If
        End Set
    End Property

    Public Property TmsUpdate As Date
        Get
            Return Me.GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As Date)
            ' Written like any other column; nothing in this class fills this value or TmsCreate
            ' automatically.
            If Me.GetDateTimeValue("TmsUpdate") <> value Then
                Me.SetDateTimeValue("TmsUpdate", value)
                Me.NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property TmsCreate As Date
        Get
            Return Me.GetDateTimeValue("TmsCreate")
        End Get
        Set(value As Date)
            If Me.GetDateTimeValue("TmsCreate") <> value Then
                Me.SetDateTimeValue("TmsCreate", value)
                Me.NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    Public Property Uid As Short
        Get
            Return Me.GetShortValue("Uid")
        End Get
        Set(value As Short)
            If Me.GetShortValue("Uid") <> value Then
                Me.SetShortValue("Uid", value)
                Me.NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Parameterless constructor; the properties depend on whatever the base mapper sets up when no
    ''' DataRow is given.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Wraps an existing DataRow; every query helper above uses this to turn a result row into an
    ''' object.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
