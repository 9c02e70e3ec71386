' Maps one detail line of an Autoverkoop transaction onto a database row, reading and writing each
' column through the base mapper's typed getters and setters. Setting an input column raises
' PropertyChanged, and the class handles that event itself. A new avd_KentekenGUID reloads the
' linked Kenteken row, and changes to prices, discount, BPM, margin flag or transaction kind rerun
' BerekenBedragen, which fills the derived amount columns. Derived columns are written through
' setters that raise no notification, so a recalculation does not trigger itself. Linked Kenteken
' and customer rows are fetched lazily and only once ConnectionString has been set.
Option Explicit On
Option Strict On

Imports System.Drawing.Text
Imports Prinevia.Common
Imports Prinevia.EasyCore
Imports Prinevia.EasyWork.Core.Enums
Imports Prinevia.Generic
Imports Prinevia.Generic.Graphic
Imports Prinevia.QuickORM

<Serializable()> _
Public Class DboAutoverkoopDetailRow
    Inherits ExtDataRowMapper(Of DboAutoverkoopDetailRow)

    ''' <summary>
    ''' Every lazy lookup checks this first. While it is empty, Kenteken and KlantInfo keep their
    ''' cached values (initially Nothing) and IsParticulier returns True.
    ''' </summary>
    Public Property ConnectionString As String = ""

    ''' <summary>
    ''' Cached Kenteken row. GetKenteken replaces it when it is empty, when its ken_GUID no longer
    ''' equals avd_KentekenGUID, or on a forced update. SetDefaultValues clears it.
    ''' </summary>
    Private m_Kenteken As DboKentekenRow = Nothing
    ''' <summary>
    ''' Cached customer row. GetKlantinfo replaces it only when the header's customer number differs
    ''' from the cached kla_Klantnr.
    ''' </summary>
    Private m_Klantinfo As DboRelKlantenRow = Nothing

    ''' <summary>
    ''' Loads a single row by its avd_GUID and returns Nothing when no row matches. This factory
    ''' does not assign ConnectionString on the new object, so the caller must set it before
    ''' Kenteken, KlantInfo or IsParticulier can query the database.
    ''' </summary>
    Public Shared Function GetAutoVerkoopDetailRow(ByVal connectionString As String, ByVal guid As Guid) As DboAutoverkoopDetailRow
        Dim sql As New ExtSqlCommand("SELECT * FROM AutoVerkoopDetail WHERE avd_GUID = @guid", False, connectionString)
        sql.AddSqlParameter("@guid", guid)
        Dim row As DataRow = sql.GetFirstDataRow
        If row IsNot Nothing Then
            Return New DboAutoverkoopDetailRow(row)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the count reported by ExecuteNonQuery. A GUID that matches no row deletes nothing.
    ''' </summary>
    Public Shared Function DeleteAutoVerkoopDetailRow(ByVal connectionString As String, ByVal guid As Guid) As Integer
        Dim sql As New ExtSqlCommand("DELETE FROM AutoVerkoopDetail WHERE avd_GUID = @guid", False, connectionString)
        sql.AddSqlParameter("@guid", guid)
        Return sql.ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Each read calls GetKenteken, which queries only when the cache is empty or stale. For a
    ''' deleted or detached row, or with no connection string, the previous cache is returned
    ''' unchanged.
    ''' </summary>
    Public ReadOnly Property Kenteken As DboKentekenRow
        Get
            GetKenteken()
            Return m_Kenteken
        End Get
    End Property

    ''' <summary>
    ''' Each read re-queries the header for its customer number, even when the customer is cached.
    ''' Only the customer fetch itself is skipped when that number is unchanged.
    ''' </summary>
    Public ReadOnly Property KlantInfo As DboRelKlantenRow
        Get
            GetKlantinfo()
            Return m_Klantinfo
        End Get
    End Property

    ''' <summary>
    ''' A DBNull in the stored Short is read as 0 before the cast. The setter goes through
    ''' avd_TransactieSoort, so it notifies and triggers a recalculation.
    ''' </summary>
    Public Property avd_TransactieSoortTyped() As Enums.EwAutoverkoopTransactie
        Get
            Return CType(ConvertFunctions.FixDBNullInt(avd_TransactieSoort, 0), Enums.EwAutoverkoopTransactie)
        End Get
        Set(ByVal Value As Enums.EwAutoverkoopTransactie)
            avd_TransactieSoort = CShort(Value)
        End Set
    End Property

    ''' <summary>
    ''' Shared and Overloads, so it hides the base member by signature and reports this concrete
    ''' type.
    ''' </summary>
    Public Overloads Shared Function EmptyType() As Type
        Return GetType(DboAutoverkoopDetailRow)
    End Function

    ''' <summary>
    ''' Reloads even when the cached row already matches the GUID. It raises a "Kenteken"
    ''' notification when a row is found.
    ''' </summary>
    Public Sub UpdateKenteken()
        GetKenteken(True)
    End Sub

    ''' <summary>
    ''' blockEvents is passed as True from the PropertyChanged handler, so reloading after a GUID
    ''' change raises no further "Kenteken" notification. Deleted and Detached rows are skipped
    ''' before any column of the row is read.
    ''' </summary>
    Private Sub GetKenteken(Optional ByVal forceUpdate As Boolean = False, Optional ByVal blockEvents As Boolean = False)
        If Me.RowState <> DataRowState.Deleted AndAlso _
                  Me.RowState <> DataRowState.Detached AndAlso Not String.IsNullOrEmpty(ConnectionString) Then

            ' Example: the cache holds ken_GUID A and avd_KentekenGUID is now B, so it reloads. If
            ' nothing is found for B, the cache becomes Nothing and no event is raised.
            If forceUpdate OrElse m_Kenteken Is Nothing OrElse m_Kenteken.ken_GUID <> Me.avd_KentekenGUID Then
                m_Kenteken = DboKentekenRow.GetKenteken(ConnectionString, avd_KentekenGUID)
                If Not blockEvents AndAlso m_Kenteken IsNot Nothing Then
                    Me.NotifyPropertyChanged("Kenteken")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A missing header row leaves the cache as it is. A DBNull customer number becomes 0 and is
    ''' looked up like any other number. The notification fires only when the lookup returns a row.
    ''' </summary>
    Private Sub GetKlantinfo()
        If Not String.IsNullOrEmpty(ConnectionString) Then
            Dim sql As New ExtSqlCommand("SELECT avh_Klantnr FROM AutoverkoopHeader WHERE avh_GUID = @headerguid", False, ConnectionString)
            sql.AddSqlParameter("@headerguid", Me.avd_HeaderGUID)
            Dim dr As DataRow = sql.GetFirstDataRow
            If dr IsNot Nothing Then
                Dim klantnr As Integer = ConvertFunctions.FixDBNullInt(dr("avh_Klantnr"), 0)
                If m_Klantinfo Is Nothing OrElse m_Klantinfo.kla_Klantnr <> klantnr Then
                    m_Klantinfo = DboRelKlantenRow.GetKlant(ConnectionString, klantnr)
                    If Not m_Klantinfo Is Nothing Then
                        Me.NotifyPropertyChanged("KlantInfo")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts detail lines of this row's header that carry the given Kenteken GUID. Unlike the
    ''' other lookups, it does not check ConnectionString first.
    ''' </summary>
    Public Function IsAutoTeVerhandelen(ByVal kentekenGuid As Guid) As Boolean
        Dim sql As New ExtSqlCommand("SELECT COUNT(AutoverkoopDetail.avd_KentekenGUID) AS aantal " & _
                                                 "FROM AutoverkoopDetail " & _
                                                 "WHERE (AutoverkoopDetail.avd_HeaderGUID = @guid) AND (AutoverkoopDetail.avd_KentekenGUID = @kentekenguid)", False, ConnectionString)
        sql.AddSqlParameter("@guid", ConvertFunctions.FixDBNullGUID(Me.avd_HeaderGUID))
        sql.AddSqlParameter("@kentekenguid", ConvertFunctions.FixDBNullGUID(kentekenGuid))
        Dim row As DataRow = sql.GetFirstDataRow
        If row IsNot Nothing Then
            Dim aantal As Integer = ConvertFunctions.FixDBNullInt(row("aantal"), 0)
            ' Returns True for a count of 0 or 1, since one hit may be this row itself once saved.
            ' A count of 2 gives False. A query with no result row also gives True.
            Return aantal <= 1
        End If
        Return True
    End Function

    ''' <summary>
    ''' Only input columns are listed. Derived setters raise nothing, and "Berekening" and
    ''' "Kenteken" are not handled, so a recalculation cannot loop back into this handler.
    ''' avd_BTWPercentage notifies but is not listed, so changing it alone does not recalculate.
    ''' </summary>
    Private Sub DBOAutoverkoopDetailRow_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles Me.PropertyChanged
        ' sender is in dit geval eigenlijk gelijk aan Me
        Select Case e.PropertyName
            Case "avd_KentekenGUID"
                ' Only reloads the Kenteken row. Derived amounts that use its purchase price are
                ' refreshed at the next change of a listed input.
                GetKenteken(, True)
            Case "avd_BPM"
                BerekenBedragen()
            Case "avd_Margesysteem"
                BerekenBedragen()
            Case "avd_TransactieSoort"
                BerekenBedragen()
            Case "avd_Verkoopprijs"
                BerekenBedragen()
            Case "avd_VerkoopKorting"
                BerekenBedragen()
            Case "avd_Inkoopprijs"
                BerekenBedragen()
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when there is no connection string, when the header GUID is empty, or when the
    ''' header joined to RelKlanten yields no row.
    ''' </summary>
    Public ReadOnly Property IsParticulier() As Boolean
        Get
            If String.IsNullOrEmpty(ConnectionString) OrElse Me.avd_HeaderGUID = Guid.Empty Then Return True
            Dim sql As New ExtSqlCommand("SELECT RelKlanten.kla_IsParticulier AS IsParticulier " & _
                    "FROM AutoverkoopHeader INNER JOIN " & _
                     "RelKlanten ON AutoverkoopHeader.avh_Klantnr = RelKlanten.kla_Klantnr " & _
                    "WHERE avh_GUID = @guid", False, ConnectionString)
            sql.AddSqlParameter("@guid", Me.avd_HeaderGUID)
            Dim row As DataRow = sql.GetFirstDataRow
            If row IsNot Nothing Then
                Return CBool(row("IsParticulier"))
            End If
            Return True
        End Get
    End Property

    ''' <summary>
    ''' runNow is a Static local, kept per instance. It blocks re-entry, because setting avd_BPM = 0
    ''' below raises "avd_BPM", and the handler would otherwise call this method again
    ''' mid-calculation. Reading Me.Kenteken can also raise notifications.
    ''' </summary>
    Private Sub BerekenBedragen()
        Static runNow As Boolean = False
        If runNow = False Then
            runNow = True

            ' netto
            avd_VerkoopprijsNetto = avd_Verkoopprijs - avd_VerkoopKorting

            ' Marge winst ex btw
            If avd_TransactieSoortTyped = EwAutoverkoopTransactie.Inkoop_auto Then
                ' A purchase line never carries a margin profit.
                avd_AutoMargeWinstExBTW = 0
            ElseIf avd_Margesysteem AndAlso Not Me.Kenteken Is Nothing Then
                ' The margin over the paid purchase price is divided by (100 + BTW%) / 100.
                ' Example: netto 12100, paid 10000, 21% gives 2100 / 1.21 = 1735.537…, rounded to
                ' 1735.54.
                avd_AutoMargeWinstExBTW = Math.Round((avd_VerkoopprijsNetto - Me.Kenteken.ken_Betaalde_Inkoopprijs) / ((100 + avd_BTWPercentage) / 100), 2, MidpointRounding.AwayFromZero)
            Else
                avd_AutoMargeWinstExBTW = 0
            End If

            ' btw
            If avd_Margesysteem Then
                ' Under the margin system BPM is forced to 0. The nested notification returns at
                ' once because runNow is set.
                avd_BPM = 0
                If avd_TransactieSoortTyped = EwAutoverkoopTransactie.Inkoop_auto Then
                    avd_AutoBTWBedrag = 0
                    avd_AutoExBtwExBPM = avd_Inkoopprijs
                ElseIf Not Me.Kenteken Is Nothing Then
                    ' The BTW share of the margin is what remains after the ex-BTW profit.
                    ' Continuing the example: 2100 − 1735.54 = 364.46.
                    Dim btw As Decimal = Math.Round(avd_VerkoopprijsNetto - Me.Kenteken.ken_Betaalde_Inkoopprijs - avd_AutoMargeWinstExBTW, 2, MidpointRounding.AwayFromZero)
                    If btw < 0 Then
                        ' Negative when the car sells below the paid purchase price, so it is
                        ' clipped to 0.
                        avd_AutoBTWBedrag = 0
                    Else
                        avd_AutoBTWBedrag = btw
                    End If
                Else
                    avd_AutoBTWBedrag = 0
                End If
            Else
                Dim ExBTW As Decimal
                If avd_TransactieSoortTyped = EwAutoverkoopTransactie.Inkoop_auto Then
                    ' Example for a purchase: inkoop 24200, BPM 4200, 21% gives 20000 / 1.21 =
                    ' 16528.925…, rounded to 16528.93. BTW is then 20000 − 16528.93 = 3471.07.
                    ExBTW = Math.Round((avd_Inkoopprijs - avd_BPM) / ((100 + avd_BTWPercentage) / 100), 2, MidpointRounding.AwayFromZero)
                    avd_AutoBTWBedrag = Math.Round(avd_Inkoopprijs - avd_BPM - ExBTW, 2, MidpointRounding.AwayFromZero)
                Else
                    ' The same split as for a purchase, but starting from the net sale price.
                    ExBTW = Math.Round((avd_VerkoopprijsNetto - avd_BPM) / ((100 + avd_BTWPercentage) / 100), 2, MidpointRounding.AwayFromZero)
                    avd_AutoBTWBedrag = Math.Round(avd_VerkoopprijsNetto - avd_BPM - ExBTW, 2, MidpointRounding.AwayFromZero)
                End If
            End If

            ' Clamps every branch. For example, a net price below the BPM would give a negative
            ' amount.
            If avd_AutoBTWBedrag < 0 Then avd_AutoBTWBedrag = 0

            ' ExBTW ExBPM
            If avd_TransactieSoortTyped = EwAutoverkoopTransactie.Inkoop_auto Then
                ' Continuing the purchase example: 24200 − 3471.07 − 4200 = 16528.93.
                avd_AutoExBtwExBPM = Math.Round(avd_Inkoopprijs - avd_AutoBTWBedrag - avd_BPM, 2, MidpointRounding.AwayFromZero)
            Else
                ' Continuing the margin example: 12100 − 364.46 − 0 = 11735.54.
                avd_AutoExBtwExBPM = Math.Round(avd_VerkoopprijsNetto - avd_AutoBTWBedrag - avd_BPM, 2, MidpointRounding.AwayFromZero)
            End If

            ' ExBTW InBPM
            avd_AutoExBtwInclBPM = avd_AutoExBtwExBPM + avd_BPM

            ' InBTW InBPM
            If avd_TransactieSoortTyped = EwAutoverkoopTransactie.Inkoop_auto Then
                ' The gross amount is the entered price itself: the purchase price or the net sale
                ' price.
                avd_AutoInBtwInBPM = avd_Inkoopprijs
            Else
                avd_AutoInBtwInBPM = avd_VerkoopprijsNetto
            End If


            ' InBTW ExBPM
            avd_AutoInBtwExBPM = avd_AutoInBtwInBPM - avd_BPM

            ' Derived setters raise nothing, so this single notification tells listeners to reread
            ' all computed columns.
            Me.NotifyPropertyChanged("Berekening")

            ' Cleared only after all steps, so the next input change can recalculate.
            runNow = False
        End If
    End Sub

    ''' <summary>
    ''' Each assignment runs through its setter. Values that are already equal raise nothing, while
    ''' changed inputs notify and may run BerekenBedragen partway through the reset.
    ''' </summary>
    Public Sub SetDefaultValues()
        ' Nothing assigned to a Guid becomes Guid.Empty.
        avd_KentekenGUID = Nothing
        avd_AutoBTWBedrag = 0
        avd_AutoExBtwExBPM = 0
        avd_AutoExBtwInclBPM = 0
        avd_AutoInBtwExBPM = 0
        avd_AutoInBtwInBPM = 0
        avd_AutoMargeWinstExBTW = 0
        avd_BPM = 0
        ' The lowest value a SQL Server datetime column accepts, since Date.MinValue is out of its
        ' range.
        avd_BPMDatumAangepast = SqlTypes.SqlDateTime.MinValue.Value
        avd_BTWPercentage = 0
        avd_EigenVoorraadVraagGesteld = False
        avd_Inkoopprijs = 0
        avd_LijstLayoutBijlage = 0
        avd_LijstLayoutRegels = 0
        ' The one input that defaults to True, so a fresh line starts under the margin system.
        avd_Margesysteem = True
        avd_Tellerstand = 0
        avd_TransactieSoort = 0
        avd_VerkoopKorting = 0
        avd_Verkoopprijs = 0
        avd_VerkoopprijsNetto = 0

        ' Cleared after the GUID reset, so the next Kenteken read fetches again.
        m_Kenteken = Nothing

    End Sub

#Region "Public Properties"
    ''' <summary>
    ''' Every column setter follows this pattern. It writes and notifies only when the value differs
    ''' or when the base OverwriteMode is on, which forces the write and notification even for an
    ''' equal value.
    ''' </summary>
    Public Property avd_GUID As Guid
        Get
            Return GetGUIDValue("avd_GUID")
        End Get
        Set(ByVal value As Guid)
            If GetGUIDValue("avd_GUID") <> value Or OverwriteMode Then
                SetGUIDValue("avd_GUID", value)
                Me.NotifyPropertyChanged("avd_GUID")
            End If
        End Set
    End Property

    Public Property avd_HeaderGUID As Guid
        Get
            Return GetGUIDValue("avd_HeaderGUID")
        End Get
        Set(ByVal value As Guid)
            If GetGUIDValue("avd_HeaderGUID") <> value Or OverwriteMode Then
                SetGUIDValue("avd_HeaderGUID", value)
                Me.NotifyPropertyChanged("avd_HeaderGUID")
            End If
        End Set
    End Property

    Public Property avd_KentekenGUID As Guid
        Get
            Return GetGUIDValue("avd_KentekenGUID")
        End Get
        Set(ByVal value As Guid)
            If GetGUIDValue("avd_KentekenGUID") <> value Or OverwriteMode Then
                SetGUIDValue("avd_KentekenGUID", value)
                Me.NotifyPropertyChanged("avd_KentekenGUID")
                ' Changing the Kenteken GUID also clears avd_EigenVoorraadVraagGesteld, which
                ' raises its own notification.
                avd_EigenVoorraadVraagGesteld = False
            End If
        End Set
    End Property

    Public Property avd_DatumToegevoegd As Date
        Get
            Return GetDateTimeValue("avd_DatumToegevoegd")
        End Get
        Set(ByVal value As Date)
            If GetDateTimeValue("avd_DatumToegevoegd") <> value Or OverwriteMode Then
                SetDateTimeValue("avd_DatumToegevoegd", value)
                Me.NotifyPropertyChanged("avd_DatumToegevoegd")
            End If
        End Set
    End Property

    Public Property avd_TransactieSoort As Short
        Get
            Return GetShortValue("avd_TransactieSoort")
        End Get
        Set(ByVal value As Short)
            If GetShortValue("avd_TransactieSoort") <> value Or OverwriteMode Then
                SetShortValue("avd_TransactieSoort", value)
                Me.NotifyPropertyChanged("avd_TransactieSoort")
                ' Like a Kenteken change, a new transaction kind clears
                ' avd_EigenVoorraadVraagGesteld.
                avd_EigenVoorraadVraagGesteld = False
            End If
        End Set
    End Property

    Public Property avd_Margesysteem As Boolean
        Get
            Return GetBooleanValue("avd_Margesysteem")
        End Get
        Set(ByVal value As Boolean)
            If GetBooleanValue("avd_Margesysteem") <> value Or OverwriteMode Then
                SetBooleanValue("avd_Margesysteem", value)
                Me.NotifyPropertyChanged("avd_Margesysteem")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lets callers tell a stored False apart from a column that was never set.
    ''' </summary>
    Public ReadOnly Property avd_MargesysteemIsSet As Boolean
        Get
            Return Not IsDBNull("avd_Margesysteem")
        End Get
    End Property


    Public Property avd_BPM As Decimal
        Get
            Return GetDecimalValue("avd_BPM")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_BPM") <> value Or OverwriteMode Then
                SetDecimalValue("avd_BPM", value)
                Me.NotifyPropertyChanged("avd_BPM")
            End If
        End Set
    End Property

    Public Property avd_BPMDatumAangepast As Date
        Get
            Return GetDateTimeValue("avd_BPMDatumAangepast")
        End Get
        Set(ByVal value As Date)
            If GetDateTimeValue("avd_BPMDatumAangepast") <> value Or OverwriteMode Then
                SetDateTimeValue("avd_BPMDatumAangepast", value)
                Me.NotifyPropertyChanged("avd_BPMDatumAangepast")
            End If
        End Set
    End Property

    Public Property avd_Verkoopprijs As Decimal
        Get
            Return GetDecimalValue("avd_Verkoopprijs")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_Verkoopprijs") <> value Or OverwriteMode Then
                SetDecimalValue("avd_Verkoopprijs", value)
                Me.NotifyPropertyChanged("avd_Verkoopprijs")
            End If
        End Set
    End Property

    Public Property avd_VerkoopKorting As Decimal
        Get
            Return GetDecimalValue("avd_VerkoopKorting")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_VerkoopKorting") <> value Or OverwriteMode Then
                SetDecimalValue("avd_VerkoopKorting", value)
                Me.NotifyPropertyChanged("avd_VerkoopKorting")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Derived by BerekenBedragen, so its setter raises no notification. The amount setters below
    ''' follow the same rule.
    ''' </summary>
    Public Property avd_VerkoopprijsNetto As Decimal
        Get
            Return GetDecimalValue("avd_VerkoopprijsNetto")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_VerkoopprijsNetto") <> value Or OverwriteMode Then
                SetDecimalValue("avd_VerkoopprijsNetto", value)
            End If
        End Set
    End Property

    Public Property avd_Inkoopprijs As Decimal
        Get
            Return GetDecimalValue("avd_Inkoopprijs")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_Inkoopprijs") <> value Or OverwriteMode Then
                SetDecimalValue("avd_Inkoopprijs", value)
                Me.NotifyPropertyChanged("avd_Inkoopprijs")
            End If
        End Set
    End Property

    Public Property avd_BTWPercentage As Decimal
        Get
            Return GetDecimalValue("avd_BTWPercentage")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_BTWPercentage") <> value Or OverwriteMode Then
                SetDecimalValue("avd_BTWPercentage", value)
                Me.NotifyPropertyChanged("avd_BTWPercentage")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Written only by BerekenBedragen. The clamp there keeps it at 0 or above.
    ''' </summary>
    Public Property avd_AutoBTWBedrag As Decimal
        Get
            Return GetDecimalValue("avd_AutoBTWBedrag")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_AutoBTWBedrag") <> value Or OverwriteMode Then
                SetDecimalValue("avd_AutoBTWBedrag", value)
            End If
        End Set
    End Property

    Public Property avd_AutoMargeWinstExBTW As Decimal
        Get
            Return GetDecimalValue("avd_AutoMargeWinstExBTW")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_AutoMargeWinstExBTW") <> value Or OverwriteMode Then
                SetDecimalValue("avd_AutoMargeWinstExBTW", value)
            End If
        End Set
    End Property

    Public Property avd_AutoExBtwExBPM As Decimal
        Get
            Return GetDecimalValue("avd_AutoExBtwExBPM")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_AutoExBtwExBPM") <> value Or OverwriteMode Then
                SetDecimalValue("avd_AutoExBtwExBPM", value)
            End If
        End Set
    End Property

    Public Property avd_AutoExBtwInclBPM As Decimal
        Get
            Return GetDecimalValue("avd_AutoExBtwInclBPM")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_AutoExBtwInclBPM") <> value Or OverwriteMode Then
                SetDecimalValue("avd_AutoExBtwInclBPM", value)
            End If
        End Set
    End Property

    Public Property avd_AutoInBtwInBPM As Decimal
        Get
            Return GetDecimalValue("avd_AutoInBtwInBPM")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_AutoInBtwInBPM") <> value Or OverwriteMode Then
                SetDecimalValue("avd_AutoInBtwInBPM", value)
            End If
        End Set
    End Property

    Public Property avd_AutoInBtwExBPM As Decimal
        Get
            Return GetDecimalValue("avd_AutoInBtwExBPM")
        End Get
        Set(ByVal value As Decimal)
            If GetDecimalValue("avd_AutoInBtwExBPM") <> value Or OverwriteMode Then
                SetDecimalValue("avd_AutoInBtwExBPM", value)
            End If
        End Set
    End Property

    Public Property avd_Werkorder As Integer
        Get
            Return GetIntegerValue("avd_Werkorder")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("avd_Werkorder") <> value Or OverwriteMode Then
                SetIntegerValue("avd_Werkorder", value)
                Me.NotifyPropertyChanged("avd_Werkorder")
            End If
        End Set
    End Property

    Public Property avd_LijstLayoutRegels As Integer
        Get
            Return GetIntegerValue("avd_LijstLayoutRegels")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("avd_LijstLayoutRegels") <> value Or OverwriteMode Then
                SetIntegerValue("avd_LijstLayoutRegels", value)
                Me.NotifyPropertyChanged("avd_LijstLayoutRegels")
            End If
        End Set
    End Property

    Public Property avd_LijstLayoutBijlage As Integer
        Get
            Return GetIntegerValue("avd_LijstLayoutBijlage")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("avd_LijstLayoutBijlage") <> value Or OverwriteMode Then
                SetIntegerValue("avd_LijstLayoutBijlage", value)
                Me.NotifyPropertyChanged("avd_LijstLayoutBijlage")
            End If
        End Set
    End Property

    Public Property avd_EigenVoorraadVraagGesteld As Boolean
        Get
            Return GetBooleanValue("avd_EigenVoorraadVraagGesteld")
        End Get
        Set(ByVal value As Boolean)
            If GetBooleanValue("avd_EigenVoorraadVraagGesteld") <> value Or OverwriteMode Then
                SetBooleanValue("avd_EigenVoorraadVraagGesteld", value)
                Me.NotifyPropertyChanged("avd_EigenVoorraadVraagGesteld")
            End If
        End Set
    End Property

    Public Property avd_Tellerstand As Integer
        Get
            Return GetIntegerValue("avd_Tellerstand")
        End Get
        Set(ByVal value As Integer)
            If GetIntegerValue("avd_Tellerstand") <> value Or OverwriteMode Then
                SetIntegerValue("avd_Tellerstand", value)
                Me.NotifyPropertyChanged("avd_Tellerstand")
            End If
        End Set
    End Property

#End Region


#Region "Koppeling naar andere werkstroom"
    ''' <summary>
    ''' A plain in-memory property with no column behind it, so it is not read from or written to
    ''' the row.
    ''' </summary>
    Public Property WerkorderDetailRegel As DboOrderDetailRow
#End Region


    Public Sub New()
        MyBase.new()
    End Sub

    ''' <summary>
    ''' Wraps an existing DataRow. GetAutoVerkoopDetailRow builds instances this way.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.new(dr)
    End Sub

End Class
