Imports Prinevia.QuickORM

''' <summary>
''' Class that extends the default Mapper class
''' 
''' Further customizing can be done in this class.
''' </summary>
<Serializable>
Public Class DboAtpfinRow
    Inherits ExtDataRowMapper(Of DboAtpfinRow)

    ''' <summary>
    ''' Shadows rather than Overrides, because Shared members cannot be overridden; a call made
    ''' through the base type gets the base version.
    ''' </summary>
    Public Shared Shadows Function EmptyType() As Type
        ' GetType is resolved without any instance, so a caller can get the concrete row type
        ' before any row exists or any query has run.
        Return GetType(DboAtpfinRow)
    End Function

    ''' <summary>
    ''' Reads the table as a single settings row and returns Nothing when the table is empty. There
    ''' is no ORDER BY, so with several rows the database decides which one comes back.
    ''' </summary>
    Public Shared Function GetAtpFin(connecionString As String) As DboAtpfinRow
        ' Starts as Nothing, so the empty-table path falls straight through to the Return with no
        ' Else branch; callers must test the result before they read any property from it.
        Dim retVal As DboAtpfinRow = Nothing
        ' The statement text is fixed and holds no caller input, so it needs no parameters; TOP(1)
        ' is SQL Server syntax and caps the result at one row whatever the table holds.
        Dim Sql = "SELECT TOP(1) * FROM AtpFin"
        ' The connection string goes in through the constructor here, while GetByKey assigns the
        ' ConnectionString property after construction instead.
        Dim cmd As ExtSqlCommand = New ExtSqlCommand(Sql, False, connecionString)
        ' Only the first row of the result is taken; with TOP(1) the result holds at most one row
        ' anyway.
        Dim dr As DataRow = cmd.GetFirstDataRow
        If dr IsNot Nothing Then
            ' Wrapping happens only for a real row, so this method never hands Nothing to the
            ' DataRow constructor of this class.
            retVal = New DboAtpfinRow(dr)
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Returns the raw DataRow rather than a DboAtpfinRow, so callers wrap it themselves. The
    ''' result is Nothing when no row has this key.
    ''' </summary>
    Public Shared Function GetByKey(connectionString As String, finKey As Integer) As DataRow
        ' The key travels as the @finKey parameter instead of being concatenated into the text, so
        ' the SQL string is the same for every key passed in.
        Dim sql As String = "select * from ATPFin where fin_Key = @finKey"

        ' The With initializer assigns ConnectionString straight after construction, so it is in
        ' place before the parameter is added and before the query runs.
        Dim db As New ExtSqlCommand(sql) With {.ConnectionString = connectionString}

        ' This must run before GetFirstDataRow, and the name must match the placeholder in the SQL
        ' text, @ included; for finKey = 4 the query selects the rows whose fin_Key is 4.
        db.AddSqlParameter("@finKey", finKey)
        ' If fin_Key is not unique in the table, several rows can match and only the first one
        ' returned comes back, with no ORDER BY to decide which one that is.
        Return db.GetFirstDataRow()
    End Function
    ''' <summary>
    ''' Looks up fin_Key = 1, not the first row by position. It returns Nothing when that key is
    ''' absent even if other rows exist, and it can return a different row than GetAtpFin.
    ''' </summary>
    Public Shared Function GetFirstRow(connectionString As String) As DataRow
        ' With rows keyed 3 and 7, GetAtpFin returns one of them while this method returns
        ' Nothing; with rows keyed 2 and 1 in that order, this method returns the row keyed 1.
        Dim firstRowKey As Integer = 1
        ' This method delegates entirely to GetByKey, so any change to that query, such as a
        ' narrower column list or an extra filter, also changes what GetFirstRow returns.
        Return GetByKey(connectionString, firstRowKey)
    End Function

    ''' <summary>
    ''' Every setter in this class follows one rule: the value is written and PropertyChanged is
    ''' raised when it differs from the stored value, or always when OverwriteMode is on. In that
    ''' mode, assigning the same value still writes and notifies.
    ''' </summary>
    Public Property fin_Key As Integer
        Get
            ' The string literal selects the column, not the property name; renaming the property
            ' leaves "fin_Key" as it is, and the compiler does not check a misspelt literal.
            Return MyBase.GetIntegerValue("fin_Key")
        End Get
        Set(value As Integer)
            ' Or, not OrElse, so both sides are evaluated every time; the stored value is read
            ' even when OverwriteMode alone would decide.
            If Not (MyBase.GetIntegerValue("fin_Key") = value) Or MyBase.OverwriteMode Then
                ' The value is stored before NotifyPropertyChanged runs, so a listener that reads
                ' fin_Key inside its handler already sees the new value and not the old one.
                MyBase.SetIntegerValue("fin_Key", value)
                ' Here and in every other property of this class, the notified name equals the
                ' property name, so a binding keyed on the property name picks the change up.
                MyBase.NotifyPropertyChanged("fin_Key")
            End If
        End Set
    End Property

    ''' <summary>
    ''' GetByKey and GetFirstRow match on fin_Key, not on this or any other Integer column; the
    ''' Integer columns below carry values only.
    ''' </summary>
    Public Property fin_OmzetBTWnul As Integer
        Get
            ' This class declares no fields, so every read goes through GetIntegerValue on the
            ' base class, and no copy of any column is kept here.
            Return MyBase.GetIntegerValue("fin_OmzetBTWnul")
        End Get
        Set(value As Integer)
            ' With 5 stored and 5 assigned while OverwriteMode is False, the test is Not True Or
            ' False, which is False, so nothing happens; assigning 7 makes the test True, so 7 is
            ' written and one notification follows.
            If Not (MyBase.GetIntegerValue("fin_OmzetBTWnul") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_OmzetBTWnul", value)
                MyBase.NotifyPropertyChanged("fin_OmzetBTWnul")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Integer columns hold -2,147,483,648 to 2,147,483,647; assigning a Long such as 3,000,000,000
    ''' overflows in the conversion before this setter is entered.
    ''' </summary>
    Public Property fin_OmzetBTWlaag As Integer
        Get
            Return MyBase.GetIntegerValue("fin_OmzetBTWlaag")
        End Get
        Set(value As Integer)
            ' With OverwriteMode on, the comparison no longer decides anything: assigning 0 over a
            ' stored 0 still writes 0 and raises a notification for fin_OmzetBTWlaag.
            If Not (MyBase.GetIntegerValue("fin_OmzetBTWlaag") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_OmzetBTWlaag", value)
                MyBase.NotifyPropertyChanged("fin_OmzetBTWlaag")
            End If
        End Set
    End Property

    Public Property fin_OmzetBTWhoog As Integer
        Get
            Return MyBase.GetIntegerValue("fin_OmzetBTWhoog")
        End Get
        Set(value As Integer)
            ' Not binds tighter than Or, so the parentheses only group the comparison; the test
            ' reads as "stored value differs" Or OverwriteMode.
            If Not (MyBase.GetIntegerValue("fin_OmzetBTWhoog") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_OmzetBTWhoog", value)
                MyBase.NotifyPropertyChanged("fin_OmzetBTWhoog")
            End If
        End Set
    End Property

    ''' <summary>
    ''' fin_BTWlaag and fin_BTWhoog are separate columns with separate change tests; assigning one
    ''' raises no notification for the other.
    ''' </summary>
    Public Property fin_BTWlaag As Integer
        Get
            Return MyBase.GetIntegerValue("fin_BTWlaag")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_BTWlaag") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_BTWlaag", value)
                MyBase.NotifyPropertyChanged("fin_BTWlaag")
            End If
        End Set
    End Property

    Public Property fin_BTWhoog As Integer
        Get
            Return MyBase.GetIntegerValue("fin_BTWhoog")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_BTWhoog") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_BTWhoog", value)
                MyBase.NotifyPropertyChanged("fin_BTWhoog")
            End If
        End Set
    End Property

    Public Property fin_Debiteuren As Integer
        Get
            Return MyBase.GetIntegerValue("fin_Debiteuren")
        End Get
        Set(value As Integer)
            ' Each setter tests only its own column and checks nothing else, so any Integer, zero
            ' and negative values included, is accepted and written.
            If Not (MyBase.GetIntegerValue("fin_Debiteuren") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_Debiteuren", value)
                MyBase.NotifyPropertyChanged("fin_Debiteuren")
            End If
        End Set
    End Property

    Public Property fin_Krediteuren As Integer
        Get
            Return MyBase.GetIntegerValue("fin_Krediteuren")
        End Get
        Set(value As Integer)
            ' A notification is raised only when a write happens, so while OverwriteMode is off, a
            ' UI that assigns the same value over and over produces no events at all.
            If Not (MyBase.GetIntegerValue("fin_Krediteuren") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_Krediteuren", value)
                MyBase.NotifyPropertyChanged("fin_Krediteuren")
            End If
        End Set
    End Property

    Public Property fin_Kredietbeperking As Integer
        Get
            Return MyBase.GetIntegerValue("fin_Kredietbeperking")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_Kredietbeperking") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_Kredietbeperking", value)
                MyBase.NotifyPropertyChanged("fin_Kredietbeperking")
            End If
        End Set
    End Property

    Public Property fin_Betalingskorting As Integer
        Get
            Return MyBase.GetIntegerValue("fin_Betalingskorting")
        End Get
        Set(value As Integer)
            ' fin_Betalingskorting and fin_BetalingskortingCred further down are distinct columns;
            ' a change to one leaves the value and notifications of the other untouched.
            If Not (MyBase.GetIntegerValue("fin_Betalingskorting") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_Betalingskorting", value)
                MyBase.NotifyPropertyChanged("fin_Betalingskorting")
            End If
        End Set
    End Property

    Public Property fin_Incassokorting As Integer
        Get
            Return MyBase.GetIntegerValue("fin_Incassokorting")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_Incassokorting") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_Incassokorting", value)
                MyBase.NotifyPropertyChanged("fin_Incassokorting")
            End If
        End Set
    End Property

    Public Property fin_BetalingskortingCred As Integer
        Get
            Return MyBase.GetIntegerValue("fin_BetalingskortingCred")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_BetalingskortingCred") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_BetalingskortingCred", value)
                MyBase.NotifyPropertyChanged("fin_BetalingskortingCred")
            End If
        End Set
    End Property

    Public Property fin_KontanteVerkopen As Integer
        Get
            Return MyBase.GetIntegerValue("fin_KontanteVerkopen")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_KontanteVerkopen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_KontanteVerkopen", value)
                MyBase.NotifyPropertyChanged("fin_KontanteVerkopen")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Short columns hold -32,768 to 32,767. Assigning an Integer such as 40000 must narrow it, and
    ''' that conversion overflows before this setter runs.
    ''' </summary>
    Public Property fin_DagboekVerkopen As Short
        Get
            ' GetShortValue returns a Short, so sums built in Short can overflow: 30,000 + 5,000
            ' exceeds 32,767 and throws unless one operand is widened to Integer first.
            Return MyBase.GetShortValue("fin_DagboekVerkopen")
        End Get
        Set(value As Short)
            ' The comparison is done in Short; with 12 stored, assigning 12 writes nothing, and
            ' assigning 13 writes 13 and notifies once.
            If Not (MyBase.GetShortValue("fin_DagboekVerkopen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetShortValue("fin_DagboekVerkopen", value)
                MyBase.NotifyPropertyChanged("fin_DagboekVerkopen")
            End If
        End Set
    End Property

    Public Property fin_DagboekInkopen As Short
        Get
            Return MyBase.GetShortValue("fin_DagboekInkopen")
        End Get
        Set(value As Short)
            If Not (MyBase.GetShortValue("fin_DagboekInkopen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetShortValue("fin_DagboekInkopen", value)
                MyBase.NotifyPropertyChanged("fin_DagboekInkopen")
            End If
        End Set
    End Property

    Public Property fin_DagboekGoedOnt As Short
        Get
            Return MyBase.GetShortValue("fin_DagboekGoedOnt")
        End Get
        Set(value As Short)
            If Not (MyBase.GetShortValue("fin_DagboekGoedOnt") = value) Or MyBase.OverwriteMode Then
                MyBase.SetShortValue("fin_DagboekGoedOnt", value)
                MyBase.NotifyPropertyChanged("fin_DagboekGoedOnt")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Dagboek properties share the Short type, and their setters test equality only, so a
    ''' negative value such as -1 is written like any other.
    ''' </summary>
    Public Property fin_DagboekKas As Short
        Get
            Return MyBase.GetShortValue("fin_DagboekKas")
        End Get
        Set(value As Short)
            If Not (MyBase.GetShortValue("fin_DagboekKas") = value) Or MyBase.OverwriteMode Then
                MyBase.SetShortValue("fin_DagboekKas", value)
                MyBase.NotifyPropertyChanged("fin_DagboekKas")
            End If
        End Set
    End Property

    Public Property fin_DagboekBeginBalans As Short
        Get
            Return MyBase.GetShortValue("fin_DagboekBeginBalans")
        End Get
        Set(value As Short)
            If Not (MyBase.GetShortValue("fin_DagboekBeginBalans") = value) Or MyBase.OverwriteMode Then
                MyBase.SetShortValue("fin_DagboekBeginBalans", value)
                MyBase.NotifyPropertyChanged("fin_DagboekBeginBalans")
            End If
        End Set
    End Property

    Public Property fin_DagboekBetaalwijzen As Short
        Get
            Return MyBase.GetShortValue("fin_DagboekBetaalwijzen")
        End Get
        Set(value As Short)
            If Not (MyBase.GetShortValue("fin_DagboekBetaalwijzen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetShortValue("fin_DagboekBetaalwijzen", value)
                MyBase.NotifyPropertyChanged("fin_DagboekBetaalwijzen")
            End If
        End Set
    End Property

    Public Property fin_DagboekVoorraadcorrectie As Short
        Get
            Return MyBase.GetShortValue("fin_DagboekVoorraadcorrectie")
        End Get
        Set(value As Short)
            ' The same change test applies to fin_DagboekVoorraadcorrectie; with OverwriteMode on,
            ' assigning its current value writes it again and raises one more notification.
            If Not (MyBase.GetShortValue("fin_DagboekVoorraadcorrectie") = value) Or MyBase.OverwriteMode Then
                MyBase.SetShortValue("fin_DagboekVoorraadcorrectie", value)
                MyBase.NotifyPropertyChanged("fin_DagboekVoorraadcorrectie")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Boolean columns use the same rule: assigning the stored value again does nothing unless
    ''' OverwriteMode is on.
    ''' </summary>
    Public Property fin_UitsplitsingBijInkoopboek As Boolean
        Get
            Return MyBase.GetBooleanValue("fin_UitsplitsingBijInkoopboek")
        End Get
        Set(value As Boolean)
            ' With True stored, assigning True while OverwriteMode is off gives Not True Or False,
            ' which is False, so nothing happens; assigning False writes False and notifies once.
            If Not (MyBase.GetBooleanValue("fin_UitsplitsingBijInkoopboek") = value) Or MyBase.OverwriteMode Then
                MyBase.SetBooleanValue("fin_UitsplitsingBijInkoopboek", value)
                MyBase.NotifyPropertyChanged("fin_UitsplitsingBijInkoopboek")
            End If
        End Set
    End Property

    ''' <summary>
    ''' fin_BTWlaagOpInkopen is a column of its own, apart from fin_BTWlaag; setting one has no
    ''' effect on the value of the other.
    ''' </summary>
    Public Property fin_BTWlaagOpInkopen As Integer
        Get
            Return MyBase.GetIntegerValue("fin_BTWlaagOpInkopen")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_BTWlaagOpInkopen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_BTWlaagOpInkopen", value)
                MyBase.NotifyPropertyChanged("fin_BTWlaagOpInkopen")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each column string must be kept exactly as written, including the capital H here against the
    ''' lower-case h in fin_BTWhoog, because the literal alone chooses the column.
    ''' </summary>
    Public Property fin_BTWHoogOpInkopen As Integer
        Get
            Return MyBase.GetIntegerValue("fin_BTWHoogOpInkopen")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_BTWHoogOpInkopen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_BTWHoogOpInkopen", value)
                MyBase.NotifyPropertyChanged("fin_BTWHoogOpInkopen")
            End If
        End Set
    End Property

    ''' <summary>
    ''' fin_UitsplitsingBijVerkoopboek and fin_UitsplitsingBijInkoopboek are independent flags;
    ''' setting one to True leaves the other as it was.
    ''' </summary>
    Public Property fin_UitsplitsingBijVerkoopboek As Boolean
        Get
            Return MyBase.GetBooleanValue("fin_UitsplitsingBijVerkoopboek")
        End Get
        Set(value As Boolean)
            If Not (MyBase.GetBooleanValue("fin_UitsplitsingBijVerkoopboek") = value) Or MyBase.OverwriteMode Then
                MyBase.SetBooleanValue("fin_UitsplitsingBijVerkoopboek", value)
                MyBase.NotifyPropertyChanged("fin_UitsplitsingBijVerkoopboek")
            End If
        End Set
    End Property

    ''' <summary>
    ''' fin_KostprijsVerkopen and fin_IntKostprijsVerkopen further down are separate columns, each
    ''' with its own change test and its own notification.
    ''' </summary>
    Public Property fin_KostprijsVerkopen As Integer
        Get
            Return MyBase.GetIntegerValue("fin_KostprijsVerkopen")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_KostprijsVerkopen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_KostprijsVerkopen", value)
                MyBase.NotifyPropertyChanged("fin_KostprijsVerkopen")
            End If
        End Set
    End Property

    Public Property fin_Voorraad As Integer
        Get
            Return MyBase.GetIntegerValue("fin_Voorraad")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_Voorraad") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_Voorraad", value)
                MyBase.NotifyPropertyChanged("fin_Voorraad")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class keeps fin_Voorraad, fin_NietVoorraad and fin_VoorraadDiverse
    ''' consistent with one another; each is written on its own.
    ''' </summary>
    Public Property fin_NietVoorraad As Integer
        Get
            Return MyBase.GetIntegerValue("fin_NietVoorraad")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_NietVoorraad") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_NietVoorraad", value)
                MyBase.NotifyPropertyChanged("fin_NietVoorraad")
            End If
        End Set
    End Property

    Public Property fin_NietToegewezen As Integer
        Get
            Return MyBase.GetIntegerValue("fin_NietToegewezen")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_NietToegewezen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_NietToegewezen", value)
                MyBase.NotifyPropertyChanged("fin_NietToegewezen")
            End If
        End Set
    End Property

    ''' <summary>
    ''' As an Integer, fin_MatchDrempel cannot hold a fraction; with Option Strict off, assigning
    ''' the Double 2.5 converts by banker's rounding to 2, and with Option Strict on it does not
    ''' compile.
    ''' </summary>
    Public Property fin_MatchDrempel As Integer
        Get
            Return MyBase.GetIntegerValue("fin_MatchDrempel")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_MatchDrempel") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_MatchDrempel", value)
                MyBase.NotifyPropertyChanged("fin_MatchDrempel")
            End If
        End Set
    End Property

    Public Property fin_VoorraadDiverse As Integer
        Get
            Return MyBase.GetIntegerValue("fin_VoorraadDiverse")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_VoorraadDiverse") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_VoorraadDiverse", value)
                MyBase.NotifyPropertyChanged("fin_VoorraadDiverse")
            End If
        End Set
    End Property

    Public Property fin_TeOntvangenInkoopFacturen As Integer
        Get
            Return MyBase.GetIntegerValue("fin_TeOntvangenInkoopFacturen")
        End Get
        Set(value As Integer)
            ' The change test reads the stored value first, so every assignment costs one read of
            ' the row before any write can happen.
            If Not (MyBase.GetIntegerValue("fin_TeOntvangenInkoopFacturen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_TeOntvangenInkoopFacturen", value)
                MyBase.NotifyPropertyChanged("fin_TeOntvangenInkoopFacturen")
            End If
        End Set
    End Property

    Public Property fin_Herwaardering As Integer
        Get
            Return MyBase.GetIntegerValue("fin_Herwaardering")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_Herwaardering") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_Herwaardering", value)
                MyBase.NotifyPropertyChanged("fin_Herwaardering")
            End If
        End Set
    End Property

    Public Property fin_InkoopVerschillen As Integer
        Get
            Return MyBase.GetIntegerValue("fin_InkoopVerschillen")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_InkoopVerschillen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_InkoopVerschillen", value)
                MyBase.NotifyPropertyChanged("fin_InkoopVerschillen")
            End If
        End Set
    End Property

    Public Property fin_VoorCorVerschillen As Integer
        Get
            Return MyBase.GetIntegerValue("fin_VoorCorVerschillen")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_VoorCorVerschillen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_VoorCorVerschillen", value)
                MyBase.NotifyPropertyChanged("fin_VoorCorVerschillen")
            End If
        End Set
    End Property

    ''' <summary>
    ''' fin_IntBasisprijs is Short, while the fin_Int columns around it are Integer, so the same
    ''' Short range and narrowing rule applies here.
    ''' </summary>
    Public Property fin_IntBasisprijs As Short
        Get
            Return MyBase.GetShortValue("fin_IntBasisprijs")
        End Get
        Set(value As Short)
            ' The value is compared in Short, as for the Dagboek columns; with 100 stored,
            ' assigning 100 writes nothing unless OverwriteMode is on.
            If Not (MyBase.GetShortValue("fin_IntBasisprijs") = value) Or MyBase.OverwriteMode Then
                MyBase.SetShortValue("fin_IntBasisprijs", value)
                MyBase.NotifyPropertyChanged("fin_IntBasisprijs")
            End If
        End Set
    End Property

    Public Property fin_IntOmzet As Integer
        Get
            Return MyBase.GetIntegerValue("fin_IntOmzet")
        End Get
        Set(value As Integer)
            ' fin_IntOmzet is an Integer even though fin_IntBasisprijs above is a Short, so a
            ' value such as 40,000 fits here but not there.
            If Not (MyBase.GetIntegerValue("fin_IntOmzet") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_IntOmzet", value)
                MyBase.NotifyPropertyChanged("fin_IntOmzet")
            End If
        End Set
    End Property

    Public Property fin_IntKostprijsVerkopen As Integer
        Get
            Return MyBase.GetIntegerValue("fin_IntKostprijsVerkopen")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_IntKostprijsVerkopen") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_IntKostprijsVerkopen", value)
                MyBase.NotifyPropertyChanged("fin_IntKostprijsVerkopen")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal equality ignores scale: 1.5 and 1.50 compare equal. Assigning 1.50 over 1.5
    ''' therefore writes nothing unless OverwriteMode is on, and the stored scale stays as it was.
    ''' </summary>
    Public Property fin_IntOpslagPerc As Decimal
        Get
            Return MyBase.GetDecimalValue("fin_IntOpslagPerc")
        End Get
        Set(value As Decimal)
            ' Here <> is used instead of Not (=), which gives the same result; with 21.0 stored,
            ' assigning 21 counts as equal, so nothing is written.
            If MyBase.GetDecimalValue("fin_IntOpslagPerc") <> value Or MyBase.OverwriteMode Then
                MyBase.SetDecimalValue("fin_IntOpslagPerc", value)
                MyBase.NotifyPropertyChanged("fin_IntOpslagPerc")
            End If
        End Set
    End Property

    Public Property fin_MargeBTWopOmzetAutos As Integer
        Get
            Return MyBase.GetIntegerValue("fin_MargeBTWopOmzetAutos")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_MargeBTWopOmzetAutos") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_MargeBTWopOmzetAutos", value)
                MyBase.NotifyPropertyChanged("fin_MargeBTWopOmzetAutos")
            End If
        End Set
    End Property

    Public Property fin_OmzetAutos_NietViaMargesysteem As Integer
        Get
            Return MyBase.GetIntegerValue("fin_OmzetAutos_NietViaMargesysteem")
        End Get
        Set(value As Integer)
            ' The NietViaMargesysteem and ViaMargesysteem columns are written independently; no
            ' code here makes a pair add up to any total.
            If Not (MyBase.GetIntegerValue("fin_OmzetAutos_NietViaMargesysteem") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_OmzetAutos_NietViaMargesysteem", value)
                MyBase.NotifyPropertyChanged("fin_OmzetAutos_NietViaMargesysteem")
            End If
        End Set
    End Property

    Public Property fin_OmzetAutos_ViaMargesysteem As Integer
        Get
            Return MyBase.GetIntegerValue("fin_OmzetAutos_ViaMargesysteem")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_OmzetAutos_ViaMargesysteem") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_OmzetAutos_ViaMargesysteem", value)
                MyBase.NotifyPropertyChanged("fin_OmzetAutos_ViaMargesysteem")
            End If
        End Set
    End Property

    Public Property fin_AutoInkoop_NietViaMargesysteem As Integer
        Get
            Return MyBase.GetIntegerValue("fin_AutoInkoop_NietViaMargesysteem")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_AutoInkoop_NietViaMargesysteem") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_AutoInkoop_NietViaMargesysteem", value)
                MyBase.NotifyPropertyChanged("fin_AutoInkoop_NietViaMargesysteem")
            End If
        End Set
    End Property

    Public Property fin_AutoInkoop_ViaMargesysteem As Integer
        Get
            Return MyBase.GetIntegerValue("fin_AutoInkoop_ViaMargesysteem")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_AutoInkoop_ViaMargesysteem") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_AutoInkoop_ViaMargesysteem", value)
                MyBase.NotifyPropertyChanged("fin_AutoInkoop_ViaMargesysteem")
            End If
        End Set
    End Property

    Public Property fin_BPMopAutoverkoop As Integer
        Get
            Return MyBase.GetIntegerValue("fin_BPMopAutoverkoop")
        End Get
        Set(value As Integer)
            ' Only this column is compared and written; fin_BPMopAutoinkoop below has its own
            ' change test and is not touched by this setter.
            If Not (MyBase.GetIntegerValue("fin_BPMopAutoverkoop") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_BPMopAutoverkoop", value)
                MyBase.NotifyPropertyChanged("fin_BPMopAutoverkoop")
            End If
        End Set
    End Property

    Public Property fin_BPMopAutoinkoop As Integer
        Get
            Return MyBase.GetIntegerValue("fin_BPMopAutoinkoop")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_BPMopAutoinkoop") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_BPMopAutoinkoop", value)
                MyBase.NotifyPropertyChanged("fin_BPMopAutoinkoop")
            End If
        End Set
    End Property

    Public Property fin_OmzetOnderdIntern As Integer
        Get
            Return MyBase.GetIntegerValue("fin_OmzetOnderdIntern")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_OmzetOnderdIntern") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_OmzetOnderdIntern", value)
                MyBase.NotifyPropertyChanged("fin_OmzetOnderdIntern")
            End If
        End Set
    End Property

    Public Property fin_GarantieOnderdIntern As Integer
        Get
            Return MyBase.GetIntegerValue("fin_GarantieOnderdIntern")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_GarantieOnderdIntern") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_GarantieOnderdIntern", value)
                MyBase.NotifyPropertyChanged("fin_GarantieOnderdIntern")
            End If
        End Set
    End Property

    Public Property fin_OmzetArbeidIntern As Integer
        Get
            Return MyBase.GetIntegerValue("fin_OmzetArbeidIntern")
        End Get
        Set(value As Integer)
            ' Like every Integer setter here, this one calls NotifyPropertyChanged only after
            ' SetIntegerValue returns, so an exception thrown by the write raises no notification.
            If Not (MyBase.GetIntegerValue("fin_OmzetArbeidIntern") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_OmzetArbeidIntern", value)
                MyBase.NotifyPropertyChanged("fin_OmzetArbeidIntern")
            End If
        End Set
    End Property

    Public Property fin_GarantieArbeidIntern As Integer
        Get
            Return MyBase.GetIntegerValue("fin_GarantieArbeidIntern")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_GarantieArbeidIntern") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_GarantieArbeidIntern", value)
                MyBase.NotifyPropertyChanged("fin_GarantieArbeidIntern")
            End If
        End Set
    End Property

    Public Property fin_AfboekingGarantieIntern As Integer
        Get
            Return MyBase.GetIntegerValue("fin_AfboekingGarantieIntern")
        End Get
        Set(value As Integer)
            If Not (MyBase.GetIntegerValue("fin_AfboekingGarantieIntern") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_AfboekingGarantieIntern", value)
                MyBase.NotifyPropertyChanged("fin_AfboekingGarantieIntern")
            End If
        End Set
    End Property

    Public Property fin_AfboekingOverigIntern As Integer
        Get
            Return MyBase.GetIntegerValue("fin_AfboekingOverigIntern")
        End Get
        Set(value As Integer)
            ' When the value is unchanged and OverwriteMode is off, the setter ends after the read
            ' alone, and the row is neither written nor flagged.
            If Not (MyBase.GetIntegerValue("fin_AfboekingOverigIntern") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("fin_AfboekingOverigIntern", value)
                MyBase.NotifyPropertyChanged("fin_AfboekingOverigIntern")
            End If
        End Set
    End Property

    Public Property Uid As Integer
        Get
            Return MyBase.GetIntegerValue("Uid")
        End Get
        Set(value As Integer)
            ' Uid follows the same change test as the other columns; nothing in this class assigns
            ' it on its own, so it holds whatever the row or a caller put there.
            If Not (MyBase.GetIntegerValue("Uid") = value) Or MyBase.OverwriteMode Then
                MyBase.SetIntegerValue("Uid", value)
                MyBase.NotifyPropertyChanged("Uid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Date equality compares ticks only and ignores DateTimeKind. A UTC value and a local value
    ''' with the same ticks count as equal and are not written unless OverwriteMode is on.
    ''' </summary>
    Public Property TmsUpdate As Date
        Get
            Return MyBase.GetDateTimeValue("TmsUpdate")
        End Get
        Set(value As Date)
            ' No setter in this class touches TmsUpdate, so changing any fin_ property leaves this
            ' timestamp as it was unless a caller also sets it.
            If MyBase.GetDateTimeValue("TmsUpdate") <> value Or MyBase.OverwriteMode Then
                MyBase.SetDateTimeValue("TmsUpdate", value)
                MyBase.NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same Date rule as TmsUpdate; a value that differs by a single tick already counts as a
    ''' change.
    ''' </summary>
    Public Property TmsCreate As Date
        Get
            Return MyBase.GetDateTimeValue("TmsCreate")
        End Get
        Set(value As Date)
            ' TmsCreate and TmsUpdate are set independently; nothing here keeps TmsCreate at or
            ' before TmsUpdate.
            If MyBase.GetDateTimeValue("TmsCreate") <> value Or MyBase.OverwriteMode Then
                MyBase.SetDateTimeValue("TmsCreate", value)
                MyBase.NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No argument goes to the base, so the parameterless constructor of the base class runs, and
    ''' no DataRow is passed in from this class.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Callers of GetByKey or GetFirstRow wrap the returned DataRow here; both can return Nothing,
    ''' so test the result first, as GetAtpFin does.
    ''' </summary>
    Public Sub New(dr As DataRow)
        ' The properties reach their data only through MyBase getters and setters, so passing the
        ' row to the base constructor is the only place it enters this class.
        MyBase.New(dr)
    End Sub
End Class
