Imports System.Data
Imports System.Data.SqlClient
Imports Prinevia.QuickORM
Imports Prinevia.Common

''' <summary>
''' Typed view over one OrderHistHeader row. Each property reads and writes the column named by the
''' string literal in its accessor and raises change notification under that same name. A property,
''' its column name and its notification name must therefore be renamed together. Setters write only
''' when the new value differs from the stored one; most also write when OverwriteMode is set, which
''' forces a write and a notification even for an equal value.
''' </summary>
<Serializable()> Public Class DboOrderHistHeaderRow
    Inherits ExtDataRowMapper(Of DboOrderHistHeaderRow)

    ''' <summary>
    ''' Returns Nothing when no header exists for this branch and invoice number. The query has no
    ''' ORDER BY, so if the pair ever matched more than one row, nothing here fixes which row is
    ''' mapped.
    ''' </summary>
    Public Shared Function GetOrderHistHeader(connectionstring As String, filiaalnr As Integer, factuurnr As Integer) As DboOrderHistHeaderRow
        ' The result stays Nothing unless a row comes back. The single Return at the end therefore
        ' serves both the found and the not-found case, and the caller sees Nothing whenever the
        ' lookup fails to match.
        Dim result As DboOrderHistHeaderRow = Nothing
        ' Branch and invoice number go in as SQL parameters, so the query text stays the same for
        ' every call.
        Dim cmd As New ExtSqlCommand("SELECT * FROM OrderHistHeader WHERE ohh_Filiaalnr = @filiaalnr AND ohh_Faktuurnr = @factuurnr", False, connectionstring)
        ' The name passed here has to match the placeholder @filiaalnr in the query text, not the
        ' column name. The same holds for @factuurnr on the next line, which is spelled with a c
        ' while the column ohh_Faktuurnr uses a k.
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)
        ' Both values are attached before GetFirstDataRow runs, because the command executes with
        ' its two placeholders filled at that point. The names carry the @ prefix exactly as
        ' written in the SQL.
        cmd.AddSqlParameter("@factuurnr", factuurnr)
        ' Only the first returned row is read. The check below treats Nothing as "no matching
        ' header" and leaves the result at Nothing.
        Dim dr As DataRow = cmd.GetFirstDataRow
        ' The DataRow goes to the New(dr) constructor. Every property of the returned object then
        ' reads and writes that row's columns by name.
        If dr IsNot Nothing Then result = New DboOrderHistHeaderRow(dr)

        ' Callers must test for Nothing before touching any property of the result, since a
        ' missing header gives no object at all.
        Return result
    End Function

    ''' <summary>
    ''' Unlike the other lookups, this one runs through the supplied ExtDbContext rather than a
    ''' connection string. Plate matching happens in the database, so sensitivity to case and spaces
    ''' follows the column's collation, not this code.
    ''' </summary>
    Public Shared Function ExistsKentekenOpFactuur(ByVal db As ExtDbContext, ByVal kenteken As String) As Boolean
        ' False is the answer whenever the helper returns no row, and also when the count is zero
        ' or NULL.
        Dim result As Boolean = False
        ' The single argument fills @p0; further arguments would fill @p1 onward in the order
        ' listed.
        Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT COUNT(*) AS aantal FROM OrderHistHeader WHERE ohh_Kenteken = @p0", kenteken)
        ' The command carries no connection string of its own. The ExtDbContext passed in decides
        ' where it runs, so the answer reflects whatever database and connection that context
        ' uses.
        Dim dr As DataRow = db.GetFirstDataRow(cmd)
        ' COUNT(*) yields one row even when nothing matches, so this check only covers the helper
        ' returning no row. In that case the answer stays False.
        If dr IsNot Nothing Then
            ' A NULL count is read as 0, so only a real positive count gives True. Example: 2
            ' matching headers give True, 0 give False.
            If ConvertFunctions.FixDBNullInt(dr.Item("aantal"), 0) > 0 Then
                ' Reached only when the count converted above is 1 or more.
                result = True
            End If
        End If

        ' Only presence is reported, not the count. Example: a plate on no header returns False,
        ' and a plate on three headers returns True, just as a plate on one header would.
        Return result
    End Function

    ''' <summary>
    ''' Tells whether any OrderHistHeader row carries the given number in ohh_Ordernr. It counts the
    ''' matches through a command that runs on the supplied connection string, as GetOrderHistHeader
    ''' does. Example: with two headers holding order 500, the count is 2 and the result is True.
    ''' </summary>
    Public Shared Function ExistsWerkorderOpFactuur(connectionstring As String, werkordernr As Integer) As Boolean
        ' Stays False when no row comes back, or when the count is 0 or NULL.
        Dim result As Boolean = False
        ' The count is aliased as aantal so the value can be read by that column name below.
        Dim cmd As New ExtSqlCommand("SELECT COUNT(*) AS aantal FROM OrderHistHeader WHERE ohh_Ordernr = @werkordernr", False, connectionstring)
        ' This parameter name matches the @werkordernr placeholder in the query text. Renaming one
        ' without the other breaks the binding.
        cmd.AddSqlParameter("@werkordernr", werkordernr)
        ' COUNT(*) yields a row even for zero matches. This Nothing check therefore only guards
        ' against the helper returning no row.
        Dim dr As DataRow = cmd.GetFirstDataRow
        If dr IsNot Nothing Then
            ' Any positive count gives True, so a work order on several invoices is reported the
            ' same as one on a single invoice.
            If ConvertFunctions.FixDBNullInt(dr.Item("aantal"), 0) > 0 Then
                ' Set only for a count of 1 or more.
                result = True
            End If
        End If

        ' A 0 passed in is looked up like any other number, so it matches headers whose
        ' ohh_Ordernr holds 0.
        Return result
    End Function


    ''' <summary>
    ''' An invoice counts as having internal lines when any of its detail lines in OrderHistDetail
    ''' has ohd_VerwerkingsID above 0. Lines with 0, a negative value or NULL never count, because
    ''' NULL &gt; 0 is not true in SQL.
    ''' </summary>
    Public Shared Function HasFactuurInterneRegels(connectionstring As String, factuurnummer As Integer, filiaalnummer As Integer) As Boolean
        ' Stays False when no row comes back or the count is zero.
        Dim result As Boolean = False
        ' The signature takes the invoice number first, but the arguments here follow the query
        ' text: @p0 is the branch and @p1 the invoice. Keep this order in step with the SQL, not
        ' with the method's parameter list.
        Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT COUNT(*) AS aantal FROM OrderHistDetail WHERE ohd_Filiaalnr = @p0 AND ohd_Faktuurnr = @p1 AND ohd_VerwerkingsID > 0", filiaalnummer, factuurnummer)
        ' CreateWithParams is given no connection string, so it has to be set here before
        ' GetFirstDataRow runs the command.
        cmd.ConnectionString = connectionstring
        ' The command runs on the connection string assigned just above. Only the first row is
        ' read, and COUNT(*) returns exactly one.
        Dim dr As DataRow = cmd.GetFirstDataRow()
        ' A missing row leaves the result False, the same answer as for an invoice whose lines all
        ' have ohd_VerwerkingsID at 0, below 0 or NULL.
        If dr IsNot Nothing Then
            ' Example: an invoice with three detail lines whose ohd_VerwerkingsID values are 0, 4
            ' and NULL gives a count of 1, so the result is True.
            If ConvertFunctions.FixDBNullInt(dr.Item("aantal"), 0) > 0 Then
                result = True
            End If
        End If
        ' True means at least one qualifying detail line exists. How many there are is not
        ' returned.
        Return result
    End Function



    ''' <summary>
    ''' Returns an empty string both when no header exists and when the stored name is NULL. The
    ''' result alone cannot tell those two cases apart.
    ''' </summary>
    Public Shared Function GetVerkoperNaam(connectionstring As String, factuurnummer As Integer, filiaalnummer As Integer) As String
        ' Starting from an empty string means the no-row path returns "" rather than Nothing.
        Dim result As String = String.Empty
        ' As in HasFactuurInterneRegels, the branch binds to @p0 and the invoice to @p1, the
        ' reverse of the signature order.
        Dim cmd As ExtSqlCommand = ExtSqlCommand.CreateWithParams("SELECT ohh_Verkopernaam AS Naam FROM OrderHistHeader WHERE ohh_Filiaalnr = @p0 AND ohh_Faktuurnr = @p1", filiaalnummer, factuurnummer)
        ' Same two-step setup as HasFactuurInterneRegels: build the command with CreateWithParams,
        ' then attach the connection string before running it.
        cmd.ConnectionString = connectionstring
        ' Only the first row is read. If several headers shared the branch and invoice pair, the
        ' query has no ORDER BY, so it does not fix which seller name comes back.
        Dim dr As DataRow = cmd.GetFirstDataRow()
        If dr IsNot Nothing Then
            ' A NULL name becomes "" here, matching the value returned when no row is found.
            result = ConvertFunctions.FixDBNullString(dr.Item("Naam"), "")
        End If
        ' Example: a header whose ohh_Verkopernaam is NULL and an invoice number that does not
        ' exist both give "".
        Return result
    End Function


    ''' <summary>
    ''' This is stored as Short, while the lookup methods here take the branch as Integer. A branch
    ''' number above 32767 can still be queried but cannot be held in this property.
    ''' </summary>
    Public Property ohh_Filiaalnr() As Short
        Get
            ' Every property pairs a getter and setter of the accessor family that matches its
            ' type, here GetShortValue and SetShortValue. Changing a property's type means
            ' changing both accessor calls and the comparison in the setter together.
            Return GetShortValue("ohh_Filiaalnr")
        End Get
        Set(ByVal value As Short)
            ' The notification is raised only after the value is stored, so a listener that reads
            ' the property back sees the new value.
            If GetShortValue("ohh_Filiaalnr") <> value Or OverwriteMode Then
                SetShortValue("ohh_Filiaalnr", value)
                NotifyPropertyChanged("ohh_Filiaalnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Integer, like the invoice parameter that GetOrderHistHeader and GetCommandByID take. A value
    ''' read here can be passed back to those lookups unchanged.
    ''' </summary>
    Public Property ohh_Faktuurnr() As Integer
        Get
            Return GetIntegerValue("ohh_Faktuurnr")
        End Get
        Set(ByVal value As Integer)
            ' VB's Or does not short-circuit, so the stored value is read on every assignment,
            ' even when OverwriteMode alone would force the write. Example: stored 100, assigned
            ' 100 with OverwriteMode off writes nothing. With OverwriteMode on, the row gets 100
            ' again and listeners are told of ohh_Faktuurnr.
            If GetIntegerValue("ohh_Faktuurnr") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_Faktuurnr", value)
                NotifyPropertyChanged("ohh_Faktuurnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the column that ExistsWerkorderOpFactuur matches its work order number against.
    ''' </summary>
    Public Property ohh_Ordernr() As Integer
        Get
            Return GetIntegerValue("ohh_Ordernr")
        End Get
        Set(ByVal value As Integer)
            ' An equal value skips both the write and the notification unless OverwriteMode is
            ' set, as in the other Integer setters that test OverwriteMode.
            If GetIntegerValue("ohh_Ordernr") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_Ordernr", value)
                NotifyPropertyChanged("ohh_Ordernr")
            End If
        End Set
    End Property

    Public Property ohh_Klantnr() As Integer
        Get
            Return GetIntegerValue("ohh_Klantnr")
        End Get
        Set(ByVal value As Integer)
            ' Example: stored 12, assigned 13 writes 13 and raises ohh_Klantnr. Assigning 13 again
            ' does nothing while OverwriteMode is off.
            If GetIntegerValue("ohh_Klantnr") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_Klantnr", value)
                NotifyPropertyChanged("ohh_Klantnr")
            End If
        End Set
    End Property

    Public Property ohh_Klantsoort() As Integer
        Get
            Return GetIntegerValue("ohh_Klantsoort")
        End Get
        Set(ByVal value As Integer)
            ' No range check is made: any Integer, including 0 or a negative number, is stored as
            ' given.
            If GetIntegerValue("ohh_Klantsoort") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_Klantsoort", value)
                NotifyPropertyChanged("ohh_Klantsoort")
            End If
        End Set
    End Property

    Public Property ohh_KlantsoortOmschrijving() As String
        Get
            Return GetStringValue("ohh_KlantsoortOmschrijving")
        End Get
        Set(ByVal value As String)
            ' String.Equals is an ordinal, case-sensitive comparison and treats Nothing and "" as
            ' different. Changing only letter case, or replacing Nothing with "", therefore counts
            ' as a change and is written.
            If Not String.Equals(GetStringValue("ohh_KlantsoortOmschrijving"), value) Or OverwriteMode Then
                ' The new value is stored as passed, with no trimming or case change, so what a
                ' caller assigns is exactly what the getter returns afterwards.
                SetStringValue("ohh_KlantsoortOmschrijving", value)
                NotifyPropertyChanged("ohh_KlantsoortOmschrijving")
            End If
        End Set
    End Property

    Public Property ohh_Naam() As String
        Get
            Return GetStringValue("ohh_Naam")
        End Get
        Set(ByVal value As String)
            ' Example: stored "abc", assigned "ABC". The ordinal comparison sees different text,
            ' so "ABC" is written and ohh_Naam is notified.
            If Not String.Equals(GetStringValue("ohh_Naam"), value) Or OverwriteMode Then
                SetStringValue("ohh_Naam", value)
                NotifyPropertyChanged("ohh_Naam")
            End If
        End Set
    End Property

    Public Property ohh_ContactPers() As String
        Get
            Return GetStringValue("ohh_ContactPers")
        End Get
        Set(ByVal value As String)
            ' The same exact-text rule applies here: a value that differs only by a trailing space
            ' still counts as a change and is written.
            If Not String.Equals(GetStringValue("ohh_ContactPers"), value) Or OverwriteMode Then
                SetStringValue("ohh_ContactPers", value)
                NotifyPropertyChanged("ohh_ContactPers")
            End If
        End Set
    End Property

    Public Property ohh_Adres() As String
        Get
            Return GetStringValue("ohh_Adres")
        End Get
        Set(ByVal value As String)
            ' Example: stored "Main 1", assigned "Main 1 ". The trailing space makes the strings
            ' unequal, so the padded value is written.
            If Not String.Equals(GetStringValue("ohh_Adres"), value) Or OverwriteMode Then
                SetStringValue("ohh_Adres", value)
                NotifyPropertyChanged("ohh_Adres")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Held as String, so number-like values compare as text. "07" and "7" are different, and
    ''' assigning one over the other is a write.
    ''' </summary>
    Public Property ohh_Nr() As String
        Get
            Return GetStringValue("ohh_Nr")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("ohh_Nr"), value) Or OverwriteMode Then
                SetStringValue("ohh_Nr", value)
                NotifyPropertyChanged("ohh_Nr")
            End If
        End Set
    End Property

    Public Property ohh_Postcode() As String
        Get
            Return GetStringValue("ohh_Postcode")
        End Get
        Set(ByVal value As String)
            ' Example: stored "1234 AB", assigned "1234 ab". This counts as a change and is
            ' written with the lower-case letters.
            If Not String.Equals(GetStringValue("ohh_Postcode"), value) Or OverwriteMode Then
                SetStringValue("ohh_Postcode", value)
                NotifyPropertyChanged("ohh_Postcode")
            End If
        End Set
    End Property

    Public Property ohh_Plaats() As String
        Get
            Return GetStringValue("ohh_Plaats")
        End Get
        Set(ByVal value As String)
            ' Like every String.Equals setter here, OverwriteMode forces a write and a
            ' notification even when the text is identical.
            If Not String.Equals(GetStringValue("ohh_Plaats"), value) Or OverwriteMode Then
                SetStringValue("ohh_Plaats", value)
                NotifyPropertyChanged("ohh_Plaats")
            End If
        End Set
    End Property

    Public Property ohh_Land() As String
        Get
            Return GetStringValue("ohh_Land")
        End Get
        Set(ByVal value As String)
            ' No check limits the length or format of the value. Whatever string is passed,
            ' including Nothing, goes to SetStringValue.
            If Not String.Equals(GetStringValue("ohh_Land"), value) Or OverwriteMode Then
                SetStringValue("ohh_Land", value)
                NotifyPropertyChanged("ohh_Land")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the Corr* string setters that follow, this Integer setter does test OverwriteMode. In
    ''' OverwriteMode an equal value is rewritten and notified.
    ''' </summary>
    Public Property ohh_CorrKlantnr() As Integer
        Get
            Return GetIntegerValue("ohh_CorrKlantnr")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("ohh_CorrKlantnr") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_CorrKlantnr", value)
                NotifyPropertyChanged("ohh_CorrKlantnr")
            End If
        End Set
    End Property

    Public Property ohh_CorrNaam() As String
        Get
            Return GetStringValue("ohh_CorrNaam")
        End Get
        Set(ByVal value As String)
            ' The Corr* setters compare with the VB <> operator instead of String.Equals. Under <>
            ' Nothing and "" count as equal, so switching between them writes nothing. These
            ' setters also ignore OverwriteMode, so assigning an equal value never writes or
            ' notifies.
            If GetStringValue("ohh_CorrNaam") <> value Then
                ' Under this <> comparison, assigning "" over a value read back as Nothing writes
                ' nothing and raises no notification.
                SetStringValue("ohh_CorrNaam", value)
                NotifyPropertyChanged("ohh_CorrNaam")
            End If
        End Set
    End Property

    Public Property ohh_CorrTelefoonnr() As String
        Get
            Return GetStringValue("ohh_CorrTelefoonnr")
        End Get
        Set(ByVal value As String)
            ' Same rule as ohh_CorrNaam: only a value that differs under <> is written, and
            ' OverwriteMode has no effect.
            If GetStringValue("ohh_CorrTelefoonnr") <> value Then
                SetStringValue("ohh_CorrTelefoonnr", value)
                NotifyPropertyChanged("ohh_CorrTelefoonnr")
            End If
        End Set
    End Property

    Public Property ohh_CorrEMail() As String
        Get
            Return GetStringValue("ohh_CorrEMail")
        End Get
        Set(ByVal value As String)
            ' No notification is raised for an equal assignment, so a listener waiting for
            ' ohh_CorrEMail hears nothing when the same address is set again.
            If GetStringValue("ohh_CorrEMail") <> value Then
                SetStringValue("ohh_CorrEMail", value)
                NotifyPropertyChanged("ohh_CorrEMail")
            End If
        End Set
    End Property

    Public Property ohh_CorrAdres() As String
        Get
            Return GetStringValue("ohh_CorrAdres")
        End Get
        Set(ByVal value As String)
            ' Follows the Corr* pattern: a <> comparison with no OverwriteMode term, so the column
            ' keeps its current value whenever the new one compares equal.
            If GetStringValue("ohh_CorrAdres") <> value Then
                SetStringValue("ohh_CorrAdres", value)
                NotifyPropertyChanged("ohh_CorrAdres")
            End If
        End Set
    End Property

    Public Property ohh_CorrNr() As String
        Get
            Return GetStringValue("ohh_CorrNr")
        End Get
        Set(ByVal value As String)
            ' Example: stored "12", assigned "13" writes and raises ohh_CorrNr. Assigning "13"
            ' again does nothing, whether or not OverwriteMode is set.
            If GetStringValue("ohh_CorrNr") <> value Then
                SetStringValue("ohh_CorrNr", value)
                NotifyPropertyChanged("ohh_CorrNr")
            End If
        End Set
    End Property

    Public Property ohh_CorrPostcode() As String
        Get
            Return GetStringValue("ohh_CorrPostcode")
        End Get
        Set(ByVal value As String)
            ' Same <> rule as the other Corr* setters, so Nothing and "" are interchangeable here
            ' without a write.
            If GetStringValue("ohh_CorrPostcode") <> value Then
                SetStringValue("ohh_CorrPostcode", value)
                NotifyPropertyChanged("ohh_CorrPostcode")
            End If
        End Set
    End Property

    Public Property ohh_CorrPlaats() As String
        Get
            Return GetStringValue("ohh_CorrPlaats")
        End Get
        Set(ByVal value As String)
            ' Switching between Nothing and "" is invisible here, while the same switch on
            ' ohh_Plaats counts as a change.
            If GetStringValue("ohh_CorrPlaats") <> value Then
                SetStringValue("ohh_CorrPlaats", value)
                NotifyPropertyChanged("ohh_CorrPlaats")
            End If
        End Set
    End Property

    Public Property ohh_CorrLand() As String
        Get
            Return GetStringValue("ohh_CorrLand")
        End Get
        Set(ByVal value As String)
            ' This is the last of the Corr* setters. ohh_Telefoonnr below goes back to
            ' String.Equals together with OverwriteMode.
            If GetStringValue("ohh_CorrLand") <> value Then
                SetStringValue("ohh_CorrLand", value)
                NotifyPropertyChanged("ohh_CorrLand")
            End If
        End Set
    End Property

    Public Property ohh_Telefoonnr() As String
        Get
            Return GetStringValue("ohh_Telefoonnr")
        End Get
        Set(ByVal value As String)
            ' ohh_Telefoonnr and ohh_CorrTelefoonnr follow different rules, so the same assignment
            ' can write one and skip the other. Example: "" over Nothing writes here but not on
            ' ohh_CorrTelefoonnr.
            If Not String.Equals(GetStringValue("ohh_Telefoonnr"), value) Or OverwriteMode Then
                SetStringValue("ohh_Telefoonnr", value)
                NotifyPropertyChanged("ohh_Telefoonnr")
            End If
        End Set
    End Property

    Public Property ohh_AflDatumTijd() As Date
        Get
            Return GetDateTimeValue("ohh_AflDatumTijd")
        End Get
        Set(ByVal value As Date)
            ' Date comparison includes the time of day, so the same date with a different time
            ' counts as a change. Example: 10:00 stored and 10:01 assigned is written and
            ' notified.
            If GetDateTimeValue("ohh_AflDatumTijd") <> value Or OverwriteMode Then
                ' Because the comparison above includes the time, assigning the same date with a
                ' new time always writes. Callers should strip the time first if only the date
                ' should count.
                SetDateTimeValue("ohh_AflDatumTijd", value)
                NotifyPropertyChanged("ohh_AflDatumTijd")
            End If
        End Set
    End Property

    Public Property ohh_AfhalenBezorgen() As String
        Get
            Return GetStringValue("ohh_AfhalenBezorgen")
        End Get
        Set(ByVal value As String)
            ' Stored exactly as given. Ordinal comparison means differently cased spellings are
            ' separate values.
            If Not String.Equals(GetStringValue("ohh_AfhalenBezorgen"), value) Or OverwriteMode Then
                SetStringValue("ohh_AfhalenBezorgen", value)
                NotifyPropertyChanged("ohh_AfhalenBezorgen")
            End If
        End Set
    End Property

    Public Property ohh_ReferentieKlant() As String
        Get
            Return GetStringValue("ohh_ReferentieKlant")
        End Get
        Set(ByVal value As String)
            ' Same exact-text comparison as the other String.Equals setters, so whitespace or case
            ' differences trigger a write and a notification.
            If Not String.Equals(GetStringValue("ohh_ReferentieKlant"), value) Or OverwriteMode Then
                SetStringValue("ohh_ReferentieKlant", value)
                NotifyPropertyChanged("ohh_ReferentieKlant")
            End If
        End Set
    End Property

    Public Property ohh_Krediettermijn() As Integer
        Get
            Return GetIntegerValue("ohh_Krediettermijn")
        End Get
        Set(ByVal value As Integer)
            ' Example: stored 30, assigned 14 writes and notifies. Assigning 30 over 30 does so
            ' only in OverwriteMode.
            If GetIntegerValue("ohh_Krediettermijn") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_Krediettermijn", value)
                NotifyPropertyChanged("ohh_Krediettermijn")
            End If
        End Set
    End Property

    Public Property ohh_Orderdatum() As Date
        Get
            Return GetDateTimeValue("ohh_Orderdatum")
        End Get
        Set(ByVal value As Date)
            ' This setter does not consult OverwriteMode, so assigning an equal date never writes
            ' or notifies, even in OverwriteMode.
            If GetDateTimeValue("ohh_Orderdatum") <> value Then
                SetDateTimeValue("ohh_Orderdatum", value)
                NotifyPropertyChanged("ohh_Orderdatum")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike ohh_Orderdatum just above, this date setter does test OverwriteMode, so an equal date
    ''' is rewritten there.
    ''' </summary>
    Public Property ohh_LaatsteMutatiedatum() As Date
        Get
            Return GetDateTimeValue("ohh_LaatsteMutatiedatum")
        End Get
        Set(ByVal value As Date)
            If GetDateTimeValue("ohh_LaatsteMutatiedatum") <> value Or OverwriteMode Then
                SetDateTimeValue("ohh_LaatsteMutatiedatum", value)
                NotifyPropertyChanged("ohh_LaatsteMutatiedatum")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal equality compares values, not scale. Assigning 10.50 over a stored 10.5 counts as
    ''' equal and is not written unless OverwriteMode is set.
    ''' </summary>
    Public Property ohh_TotaalbedragExclBtw() As Decimal
        Get
            Return GetDecimalValue("ohh_TotaalbedragExclBtw")
        End Get
        Set(ByVal value As Decimal)
            ' Nothing here rounds the value. It is stored with whatever precision the caller
            ' passes.
            If GetDecimalValue("ohh_TotaalbedragExclBtw") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_TotaalbedragExclBtw", value)
                NotifyPropertyChanged("ohh_TotaalbedragExclBtw")
            End If
        End Set
    End Property

    Public Property ohh_Status() As Integer
        Get
            Return GetIntegerValue("ohh_Status")
        End Get
        Set(ByVal value As Integer)
            ' Any Integer is accepted: this setter has no range or list of allowed values.
            If GetIntegerValue("ohh_Status") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_Status", value)
                NotifyPropertyChanged("ohh_Status")
            End If
        End Set
    End Property

    Public Property ohh_Soort() As Integer
        Get
            Return GetIntegerValue("ohh_Soort")
        End Get
        Set(ByVal value As Integer)
            ' Same change test as ohh_Status, so only a different number, or OverwriteMode, writes
            ' and notifies.
            If GetIntegerValue("ohh_Soort") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_Soort", value)
                NotifyPropertyChanged("ohh_Soort")
            End If
        End Set
    End Property

    Public Property ohh_Verkopernr() As Integer
        Get
            Return GetIntegerValue("ohh_Verkopernr")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("ohh_Verkopernr") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_Verkopernr", value)
                NotifyPropertyChanged("ohh_Verkopernr")
            End If
        End Set
    End Property

    Public Property ohh_Verkopernaam() As String
        Get
            Return GetStringValue("ohh_Verkopernaam")
        End Get
        Set(ByVal value As String)
            ' This is the column that GetVerkoperNaam reads, so a name set here is what that
            ' lookup returns once the row is in the database.
            If Not String.Equals(GetStringValue("ohh_Verkopernaam"), value) Or OverwriteMode Then
                SetStringValue("ohh_Verkopernaam", value)
                NotifyPropertyChanged("ohh_Verkopernaam")
            End If
        End Set
    End Property

    Public Property ohh_BTWBerekenen() As Boolean
        Get
            Return GetBooleanValue("ohh_BTWBerekenen")
        End Get
        Set(ByVal value As Boolean)
            ' A Boolean can only flip, so outside OverwriteMode every write here is a change from
            ' True to False or from False to True.
            If GetBooleanValue("ohh_BTWBerekenen") <> value Or OverwriteMode Then
                SetBooleanValue("ohh_BTWBerekenen", value)
                NotifyPropertyChanged("ohh_BTWBerekenen")
            End If
        End Set
    End Property

    Public Property ohh_FaktInSerie() As Boolean
        Get
            Return GetBooleanValue("ohh_FaktInSerie")
        End Get
        Set(ByVal value As Boolean)
            ' Same flip rule as ohh_BTWBerekenen. Assigning the current value with OverwriteMode
            ' off has no effect.
            If GetBooleanValue("ohh_FaktInSerie") <> value Or OverwriteMode Then
                SetBooleanValue("ohh_FaktInSerie", value)
                NotifyPropertyChanged("ohh_FaktInSerie")
            End If
        End Set
    End Property

    Public Property ohh_Faktuurdatum() As Date
        Get
            Return GetDateTimeValue("ohh_Faktuurdatum")
        End Get
        Set(ByVal value As Date)
            If GetDateTimeValue("ohh_Faktuurdatum") <> value Or OverwriteMode Then
                SetDateTimeValue("ohh_Faktuurdatum", value)
                NotifyPropertyChanged("ohh_Faktuurdatum")
            End If
        End Set
    End Property

    Public Property ohh_BetalingskortPerc() As Decimal
        Get
            Return GetDecimalValue("ohh_BetalingskortPerc")
        End Get
        Set(ByVal value As Decimal)
            ' The percentage is held as Decimal with no range check, so 150 or -5 is stored as
            ' given.
            If GetDecimalValue("ohh_BetalingskortPerc") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_BetalingskortPerc", value)
                NotifyPropertyChanged("ohh_BetalingskortPerc")
            End If
        End Set
    End Property

    Public Property ohh_KredietBepPerc() As Decimal
        Get
            Return GetDecimalValue("ohh_KredietBepPerc")
        End Get
        Set(ByVal value As Decimal)
            ' Same Decimal rule as the other percentages: an equal value compares equal regardless
            ' of trailing zeros.
            If GetDecimalValue("ohh_KredietBepPerc") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_KredietBepPerc", value)
                NotifyPropertyChanged("ohh_KredietBepPerc")
            End If
        End Set
    End Property

    Public Property ohh_IncassokortPerc() As Decimal
        Get
            Return GetDecimalValue("ohh_IncassokortPerc")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("ohh_IncassokortPerc") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_IncassokortPerc", value)
                NotifyPropertyChanged("ohh_IncassokortPerc")
            End If
        End Set
    End Property

    Public Property ohh_BtwHoog() As Decimal
        Get
            Return GetDecimalValue("ohh_BtwHoog")
        End Get
        Set(ByVal value As Decimal)
            ' No relation to ohh_BtwBedrHoog is enforced: changing this value does not touch any
            ' other column.
            If GetDecimalValue("ohh_BtwHoog") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_BtwHoog", value)
                NotifyPropertyChanged("ohh_BtwHoog")
            End If
        End Set
    End Property

    Public Property ohh_BtwLaag() As Decimal
        Get
            Return GetDecimalValue("ohh_BtwLaag")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("ohh_BtwLaag") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_BtwLaag", value)
                NotifyPropertyChanged("ohh_BtwLaag")
            End If
        End Set
    End Property

    Public Property ohh_GrslBtwH() As Decimal
        Get
            Return GetDecimalValue("ohh_GrslBtwH")
        End Get
        Set(ByVal value As Decimal)
            ' Each Decimal setter here works on its own column only. Keeping the amounts
            ' consistent with each other is up to the caller.
            If GetDecimalValue("ohh_GrslBtwH") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_GrslBtwH", value)
                NotifyPropertyChanged("ohh_GrslBtwH")
            End If
        End Set
    End Property

    Public Property ohh_GrslBtwL() As Decimal
        Get
            Return GetDecimalValue("ohh_GrslBtwL")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("ohh_GrslBtwL") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_GrslBtwL", value)
                NotifyPropertyChanged("ohh_GrslBtwL")
            End If
        End Set
    End Property

    Public Property ohh_GrslBtwN() As Decimal
        Get
            Return GetDecimalValue("ohh_GrslBtwN")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("ohh_GrslBtwN") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_GrslBtwN", value)
                NotifyPropertyChanged("ohh_GrslBtwN")
            End If
        End Set
    End Property

    Public Property ohh_BtwBedrHoog() As Decimal
        Get
            Return GetDecimalValue("ohh_BtwBedrHoog")
        End Get
        Set(ByVal value As Decimal)
            ' Like the other amounts, the value is stored as passed. No rounding to two places
            ' happens in this setter.
            If GetDecimalValue("ohh_BtwBedrHoog") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_BtwBedrHoog", value)
                NotifyPropertyChanged("ohh_BtwBedrHoog")
            End If
        End Set
    End Property

    Public Property ohh_BtwBedrLaag() As Decimal
        Get
            Return GetDecimalValue("ohh_BtwBedrLaag")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("ohh_BtwBedrLaag") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_BtwBedrLaag", value)
                NotifyPropertyChanged("ohh_BtwBedrLaag")
            End If
        End Set
    End Property

    Public Property ohh_Totaalfaktuur() As Decimal
        Get
            Return GetDecimalValue("ohh_Totaalfaktuur")
        End Get
        Set(ByVal value As Decimal)
            ' None of the properties in this class derives from others. Setting this total leaves
            ' every component amount unchanged, and the reverse holds too.
            If GetDecimalValue("ohh_Totaalfaktuur") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_Totaalfaktuur", value)
                NotifyPropertyChanged("ohh_Totaalfaktuur")
            End If
        End Set
    End Property

    Public Property ohh_TotBPMBedrag() As Decimal
        Get
            Return GetDecimalValue("ohh_TotBPMBedrag")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("ohh_TotBPMBedrag") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_TotBPMBedrag", value)
                NotifyPropertyChanged("ohh_TotBPMBedrag")
            End If
        End Set
    End Property

    Public Property ohh_TotExclBTWBPM() As Decimal
        Get
            Return GetDecimalValue("ohh_TotExclBTWBPM")
        End Get
        Set(ByVal value As Decimal)
            ' Same rule as ohh_Totaalfaktuur: the value is stored as passed, and nothing
            ' recalculates it from other columns.
            If GetDecimalValue("ohh_TotExclBTWBPM") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_TotExclBTWBPM", value)
                NotifyPropertyChanged("ohh_TotExclBTWBPM")
            End If
        End Set
    End Property

    Public Property ohh_TotBTWBedrag() As Decimal
        Get
            Return GetDecimalValue("ohh_TotBTWBedrag")
        End Get
        Set(ByVal value As Decimal)
            ' Example: stored 21.00, assigned 21 counts as equal under Decimal comparison and
            ' writes nothing outside OverwriteMode.
            If GetDecimalValue("ohh_TotBTWBedrag") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_TotBTWBedrag", value)
                NotifyPropertyChanged("ohh_TotBTWBedrag")
            End If
        End Set
    End Property

    Public Property ohh_KredietBep() As Decimal
        Get
            Return GetDecimalValue("ohh_KredietBep")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("ohh_KredietBep") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_KredietBep", value)
                NotifyPropertyChanged("ohh_KredietBep")
            End If
        End Set
    End Property

    Public Property ohh_Incassokort() As Decimal
        Get
            Return GetDecimalValue("ohh_Incassokort")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("ohh_Incassokort") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_Incassokort", value)
                NotifyPropertyChanged("ohh_Incassokort")
            End If
        End Set
    End Property

    Public Property ohh_Proforma() As Boolean
        Get
            Return GetBooleanValue("ohh_Proforma")
        End Get
        Set(ByVal value As Boolean)
            ' Same Boolean flip rule as the other Boolean properties here.
            If GetBooleanValue("ohh_Proforma") <> value Or OverwriteMode Then
                SetBooleanValue("ohh_Proforma", value)
                NotifyPropertyChanged("ohh_Proforma")
            End If
        End Set
    End Property

    Public Property ohh_ISOCode() As String
        Get
            Return GetStringValue("ohh_ISOCode")
        End Get
        Set(ByVal value As String)
            ' Ordinal comparison means "eur" and "EUR" are different values here, so a case-only
            ' change is written.
            If Not String.Equals(GetStringValue("ohh_ISOCode"), value) Or OverwriteMode Then
                SetStringValue("ohh_ISOCode", value)
                NotifyPropertyChanged("ohh_ISOCode")
            End If
        End Set
    End Property

    Public Property ohh_Koers() As Decimal
        Get
            Return GetDecimalValue("ohh_Koers")
        End Get
        Set(ByVal value As Decimal)
            ' A Decimal with no range check, so 0 or a negative value is stored as given.
            If GetDecimalValue("ohh_Koers") <> value Or OverwriteMode Then
                SetDecimalValue("ohh_Koers", value)
                NotifyPropertyChanged("ohh_Koers")
            End If
        End Set
    End Property

    Public Property ohh_Teken() As String
        Get
            Return GetStringValue("ohh_Teken")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("ohh_Teken"), value) Or OverwriteMode Then
                SetStringValue("ohh_Teken", value)
                NotifyPropertyChanged("ohh_Teken")
            End If
        End Set
    End Property

    Public Property ohh_InternRegelnr() As Integer
        Get
            Return GetIntegerValue("ohh_InternRegelnr")
        End Get
        Set(ByVal value As Integer)
            ' Any Integer is stored as given, following the usual change-or-OverwriteMode rule.
            If GetIntegerValue("ohh_InternRegelnr") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_InternRegelnr", value)
                NotifyPropertyChanged("ohh_InternRegelnr")
            End If
        End Set
    End Property

    Public Property ohh_CodeExport() As Boolean
        Get
            Return GetBooleanValue("ohh_CodeExport")
        End Get
        Set(ByVal value As Boolean)
            ' Same Boolean flip rule as the other Boolean properties here.
            If GetBooleanValue("ohh_CodeExport") <> value Or OverwriteMode Then
                SetBooleanValue("ohh_CodeExport", value)
                NotifyPropertyChanged("ohh_CodeExport")
            End If
        End Set
    End Property

    Public Property ohh_RouteID() As Integer
        Get
            Return GetIntegerValue("ohh_RouteID")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("ohh_RouteID") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_RouteID", value)
                NotifyPropertyChanged("ohh_RouteID")
            End If
        End Set
    End Property

    Public Property ohh_RouteCode() As String
        Get
            Return GetStringValue("ohh_RouteCode")
        End Get
        Set(ByVal value As String)
            ' Strings here are compared exactly, so codes differing only in case are distinct
            ' values.
            If Not String.Equals(GetStringValue("ohh_RouteCode"), value) Or OverwriteMode Then
                SetStringValue("ohh_RouteCode", value)
                NotifyPropertyChanged("ohh_RouteCode")
            End If
        End Set
    End Property

    Public Property ohh_RouteNaam() As String
        Get
            Return GetStringValue("ohh_RouteNaam")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("ohh_RouteNaam"), value) Or OverwriteMode Then
                SetStringValue("ohh_RouteNaam", value)
                NotifyPropertyChanged("ohh_RouteNaam")
            End If
        End Set
    End Property

    Public Property ohh_RouteTijd() As Date
        Get
            Return GetDateTimeValue("ohh_RouteTijd")
        End Get
        Set(ByVal value As Date)
            ' Date comparison includes the time of day, as with ohh_AflDatumTijd, so a new time on
            ' the same date writes.
            If GetDateTimeValue("ohh_RouteTijd") <> value Or OverwriteMode Then
                SetDateTimeValue("ohh_RouteTijd", value)
                NotifyPropertyChanged("ohh_RouteTijd")
            End If
        End Set
    End Property

    Public Property ohh_Markering() As Integer
        Get
            Return GetIntegerValue("ohh_Markering")
        End Get
        Set(ByVal value As Integer)
            ' Any Integer is accepted: no list of allowed values is checked here.
            If GetIntegerValue("ohh_Markering") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_Markering", value)
                NotifyPropertyChanged("ohh_Markering")
            End If
        End Set
    End Property

    Public Property ohh_OrderkostenBerekenen() As Boolean
        Get
            Return GetBooleanValue("ohh_OrderkostenBerekenen")
        End Get
        Set(ByVal value As Boolean)
            If GetBooleanValue("ohh_OrderkostenBerekenen") <> value Or OverwriteMode Then
                SetBooleanValue("ohh_OrderkostenBerekenen", value)
                NotifyPropertyChanged("ohh_OrderkostenBerekenen")
            End If
        End Set
    End Property

    Public Property ohh_PrintLayoutnr() As Integer
        Get
            Return GetIntegerValue("ohh_PrintLayoutnr")
        End Get
        Set(ByVal value As Integer)
            ' Same Integer change-or-OverwriteMode rule as the other Integer setters.
            If GetIntegerValue("ohh_PrintLayoutnr") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_PrintLayoutnr", value)
                NotifyPropertyChanged("ohh_PrintLayoutnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the column ExistsKentekenOpFactuur matches against. This setter compares ordinally,
    ''' while that lookup follows the database collation, so two plates treated as different here
    ''' may still match there.
    ''' </summary>
    Public Property ohh_Kenteken() As String
        Get
            Return GetStringValue("ohh_Kenteken")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("ohh_Kenteken"), value) Or OverwriteMode Then
                SetStringValue("ohh_Kenteken", value)
                NotifyPropertyChanged("ohh_Kenteken")
            End If
        End Set
    End Property

    Public Property ohh_KentekenGuid() As System.Guid?
        Get
            Return GetNGUIDValue("ohh_KentekenGuid")
        End Get
        Set(ByVal value As System.Guid?)
            ' Nullable.Equals treats two Nothing values as equal and Nothing against any Guid as
            ' different, so clearing a set value counts as a change. Like the other nullable Guid
            ' setters here, this one does not consult OverwriteMode, so an equal value is never
            ' rewritten.
            If Not Nullable.Equals(GetNGUIDValue("ohh_KentekenGuid"), value) Then
                ' The nullable value goes to SetNGUIDValue as it is, so Nothing is passed on as
                ' Nothing rather than replaced by a Guid.
                SetNGUIDValue("ohh_KentekenGuid", value)
                NotifyPropertyChanged("ohh_KentekenGuid")
            End If
        End Set
    End Property


    Public Property ohh_Automerk() As String
        Get
            Return GetStringValue("ohh_Automerk")
        End Get
        Set(ByVal value As String)
            ' Exact-text comparison, as in the other String.Equals setters.
            If Not String.Equals(GetStringValue("ohh_Automerk"), value) Or OverwriteMode Then
                SetStringValue("ohh_Automerk", value)
                NotifyPropertyChanged("ohh_Automerk")
            End If
        End Set
    End Property

    Public Property ohh_Autotype() As String
        Get
            Return GetStringValue("ohh_Autotype")
        End Get
        Set(ByVal value As String)
            If Not String.Equals(GetStringValue("ohh_Autotype"), value) Or OverwriteMode Then
                SetStringValue("ohh_Autotype", value)
                NotifyPropertyChanged("ohh_Autotype")
            End If
        End Set
    End Property

    Public Property ohh_Chasisnr() As String
        Get
            Return GetStringValue("ohh_Chasisnr")
        End Get
        Set(ByVal value As String)
            ' Stored as given, with no check on length or characters.
            If Not String.Equals(GetStringValue("ohh_Chasisnr"), value) Or OverwriteMode Then
                SetStringValue("ohh_Chasisnr", value)
                NotifyPropertyChanged("ohh_Chasisnr")
            End If
        End Set
    End Property

    Public Property ohh_Kilometerstand() As Integer
        Get
            Return GetIntegerValue("ohh_Kilometerstand")
        End Get
        Set(ByVal value As Integer)
            ' Any Integer is stored, including a lower reading than before. The setter does not
            ' check that the value increases.
            If GetIntegerValue("ohh_Kilometerstand") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_Kilometerstand", value)
                NotifyPropertyChanged("ohh_Kilometerstand")
            End If
        End Set
    End Property

    Public Property ohh_GeplandeTijd() As Date
        Get
            Return GetDateTimeValue("ohh_GeplandeTijd")
        End Get
        Set(ByVal value As Date)
            ' A Date property, so the comparison includes the time part and a changed time writes.
            If GetDateTimeValue("ohh_GeplandeTijd") <> value Or OverwriteMode Then
                SetDateTimeValue("ohh_GeplandeTijd", value)
                NotifyPropertyChanged("ohh_GeplandeTijd")
            End If
        End Set
    End Property

    Public Property ohh_BestedeTijd() As Date
        Get
            Return GetDateTimeValue("ohh_BestedeTijd")
        End Get
        Set(ByVal value As Date)
            ' Same Date rule as ohh_GeplandeTijd: the time of day counts when deciding whether to
            ' write.
            If GetDateTimeValue("ohh_BestedeTijd") <> value Or OverwriteMode Then
                SetDateTimeValue("ohh_BestedeTijd", value)
                NotifyPropertyChanged("ohh_BestedeTijd")
            End If
        End Set
    End Property

    Public Property ohh_Notities() As String
        Get
            Return GetStringValue("ohh_Notities")
        End Get
        Set(ByVal value As String)
            ' Free text compared ordinally, so any edit, even to case or whitespace, writes and
            ' notifies.
            If Not String.Equals(GetStringValue("ohh_Notities"), value) Or OverwriteMode Then
                SetStringValue("ohh_Notities", value)
                NotifyPropertyChanged("ohh_Notities")
            End If
        End Set
    End Property

    Public Property ohh_EMail() As String
        Get
            Return GetStringValue("ohh_EMail")
        End Get
        Set(ByVal value As String)
            ' Stored as given. No format check is made on the value.
            If Not String.Equals(GetStringValue("ohh_EMail"), value) Or OverwriteMode Then
                SetStringValue("ohh_EMail", value)
                NotifyPropertyChanged("ohh_EMail")
            End If
        End Set
    End Property

    Public Property ohh_ROBNummer() As Integer
        Get
            Return GetIntegerValue("ohh_ROBNummer")
        End Get
        Set(ByVal value As Integer)
            ' Any Integer is accepted under the usual change-or-OverwriteMode rule.
            If GetIntegerValue("ohh_ROBNummer") <> value Or OverwriteMode Then
                SetIntegerValue("ohh_ROBNummer", value)
                NotifyPropertyChanged("ohh_ROBNummer")
            End If
        End Set
    End Property

    Public Property ohh_Passant() As Boolean
        Get
            Return GetBooleanValue("ohh_Passant")
        End Get
        Set(ByVal value As Boolean)
            ' Same Boolean flip rule as the other Boolean properties here.
            If GetBooleanValue("ohh_Passant") <> value Or OverwriteMode Then
                SetBooleanValue("ohh_Passant", value)
                NotifyPropertyChanged("ohh_Passant")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the three Guid? properties, this one is a plain Guid. It compares with &lt;&gt;,
    ''' tests OverwriteMode and cannot hold Nothing.
    ''' </summary>
    Public Property ohh_PrintDocumentID() As System.Guid
        Get
            Return GetGUIDValue("ohh_PrintDocumentID")
        End Get
        Set(ByVal value As System.Guid)
            If GetGUIDValue("ohh_PrintDocumentID") <> value Or OverwriteMode Then
                SetGUIDValue("ohh_PrintDocumentID", value)
                NotifyPropertyChanged("ohh_PrintDocumentID")
            End If
        End Set
    End Property

    Public Property ohh_AutoverkoopHeaderGuid() As System.Guid?
        Get
            Return GetNGUIDValue("ohh_AutoverkoopHeaderGuid")
        End Get
        Set(ByVal value As System.Guid?)
            ' Example: stored Nothing, assigned a Guid, so the value is written and notified.
            ' Assigning Nothing afterwards is also a change and clears it.
            If Not Nullable.Equals(GetNGUIDValue("ohh_AutoverkoopHeaderGuid"), value) Then
                SetNGUIDValue("ohh_AutoverkoopHeaderGuid", value)
                NotifyPropertyChanged("ohh_AutoverkoopHeaderGuid")
            End If
        End Set
    End Property

    Public Property ohh_PlanningID As System.Guid?
        Get
            Return GetNGUIDValue("ohh_PlanningID")
        End Get
        Set(value As System.Guid?)
            ' Same Nullable.Equals rule as ohh_KentekenGuid. OverwriteMode plays no part, so an
            ' equal value is never rewritten.
            If Not Nullable.Equals(GetNGUIDValue("ohh_PlanningID"), value) Then
                SetNGUIDValue("ohh_PlanningID", value)
                NotifyPropertyChanged("ohh_PlanningID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This class never assigns TmsUpdate or TmsCreate itself. They change only when a caller sets
    ''' them.
    ''' </summary>
    Public Property TmsUpdate() As Date
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
        Set(ByVal value As Date)
            If GetDateTimeValue("TmsUpdate") <> value Or OverwriteMode Then
                SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    Public Property TmsCreate() As Date
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(ByVal value As Date)
            ' Date comparison with the time included, plus OverwriteMode, as in the other
            ' timestamp setter.
            If GetDateTimeValue("TmsCreate") <> value Or OverwriteMode Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Held as Short, so only values from -32768 to 32767 fit.
    ''' </summary>
    Public Property Uid() As Short
        Get
            Return GetShortValue("Uid")
        End Get
        Set(ByVal value As Short)
            If GetShortValue("Uid") <> value Or OverwriteMode Then
                SetShortValue("Uid", value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Creates the mapper without a source row.
    ''' </summary>
    Public Sub New()
        ' No row is passed on, so this mapper starts without the row that GetOrderHistHeader
        ' supplies through the other constructor.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Maps the given row. GetOrderHistHeader only calls this after checking that the row is not
    ''' Nothing.
    ''' </summary>
    Public Sub New(dr As DataRow)
        ' The row is passed straight to the base class. Every property then goes through the base
        ' accessors by column name on that row.
        MyBase.New(dr)
    End Sub

    ''' <summary>
    ''' Builds, but does not run, the same branch-and-invoice lookup as GetOrderHistHeader. No
    ''' connection string is passed to the constructor, so where the command executes is left to the
    ''' caller.
    ''' </summary>
    Public Shared Function GetCommandByID(filiaalnr As Integer, faktuurnr As Integer) As ExtSqlCommand
        ' The placeholder here is @faktuurnr with a k, unlike @factuurnr in GetOrderHistHeader.
        ' Each query's parameter names belong to its own text.
        Dim result As New ExtSqlCommand("SELECT * FROM OrderHistHeader WHERE ohh_Filiaalnr = @filiaalnr AND ohh_Faktuurnr = @faktuurnr")
        ' These names leave out the @ that GetOrderHistHeader includes. Keep them matched to this
        ' query's placeholders when editing either.
        result.AddSqlParameter("filiaalnr", filiaalnr)
        result.AddSqlParameter("faktuurnr", faktuurnr)
        ' The caller receives the command with both parameters attached and decides how to run it,
        ' for example through an ExtDbContext, whose GetFirstDataRow takes an ExtSqlCommand.
        Return result
    End Function

End Class
