Imports Prinevia.QuickORM

''' <summary>
''' Each property maps the column of the same name. A setter writes and raises NotifyPropertyChanged
''' only when the new value differs from the stored one, or always when OverwriteMode is set. That
''' lets a forced reload fire events for unchanged fields.
''' </summary>
<Serializable()> _
Public Class DboOrderHistDetailSubRow
    Inherits ExtDataRowMapper(Of DboOrderHistDetailSubRow)

#Region "Public Properties"
    ''' <summary>
    ''' Guids compare by value, so assigning an identical Guid raises no event outside
    ''' OverwriteMode.
    ''' </summary>
    Public Property ohds_ID As Guid
        Get
            ' Each read goes to the row through GetGUIDValue; this class keeps no copy of its own,
            ' so a change made directly on the DataRow shows up on the next read.
            Return GetGUIDValue("ohds_ID")
        End Get
        Set(value As Guid)
            ' Or evaluates both sides, so the current column is read even when OverwriteMode is
            ' already True; the same holds in every setter below that uses Or.
            If GetGUIDValue("ohds_ID") <> value Or OverwriteMode Then
                ' The column is written before NotifyPropertyChanged runs, so a handler that reads
                ' ohds_ID back already gets the new Guid; swapping these two lines would hand
                ' listeners the old value.
                SetGUIDValue("ohds_ID", value)
                ' The name is a plain string that the compiler does not match to the property or
                ' the column, so renaming the property means changing this string and the getter
                ' and setter strings as well.
                NotifyPropertyChanged("ohds_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A second Guid column with the same compare-then-write rule as ohds_ID; Guid.Empty is stored
    ''' like any other value, with no special case.
    ''' </summary>
    Public Property ohds_OrderDetailID As Guid
        Get
            Return GetGUIDValue("ohds_OrderDetailID")
        End Get
        Set(value As Guid)
            ' Example: a stored Guid.Empty and a new Guid X differ, so the column is written and
            ' one ohds_OrderDetailID event fires; assigning X a second time then does nothing.
            If GetGUIDValue("ohds_OrderDetailID") <> value Or OverwriteMode Then
                SetGUIDValue("ohds_OrderDetailID", value)
                NotifyPropertyChanged("ohds_OrderDetailID")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Int16 columns hold only -32768 to 32767. Converting a wider value to Int16 for this setter
    ''' throws OverflowException.
    ''' </summary>
    Public Property ohds_Filiaalnr As Int16
        Get
            ' Returns the value as Int16 straight from GetShortValue; no widening to Integer
            ' happens here.
            Return GetShortValue("ohds_Filiaalnr")
        End Get
        Set(value As Int16)
            If GetShortValue("ohds_Filiaalnr") <> value Or OverwriteMode Then
                SetShortValue("ohds_Filiaalnr", value)
                NotifyPropertyChanged("ohds_Filiaalnr")
            End If
        End Set
    End Property

    Public Property ohds_Ordernr As Integer
        Get
            Return GetIntegerValue("ohds_Ordernr")
        End Get
        Set(value As Integer)
            ' Integer values compare exactly: with 1041 stored, assigning 1042 writes and
            ' notifies, while assigning 1041 again does nothing.
            If GetIntegerValue("ohds_Ordernr") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_Ordernr", value)
                NotifyPropertyChanged("ohds_Ordernr")
            End If
        End Set
    End Property


    Public Property ohds_Regelnr As Integer
        Get
            Return GetIntegerValue("ohds_Regelnr")
        End Get
        Set(value As Integer)
            ' Each setter raises only its own property name; setting ohds_Regelnr neither changes
            ' nor notifies ohds_InternRegelnr, and the reverse holds too.
            If GetIntegerValue("ohds_Regelnr") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_Regelnr", value)
                NotifyPropertyChanged("ohds_Regelnr")
            End If
        End Set
    End Property

    Public Property ohds_InternRegelnr As Integer
        Get
            Return GetIntegerValue("ohds_InternRegelnr")
        End Get
        Set(value As Integer)
            ' Example: 3 is stored and 3 is assigned with OverwriteMode on; the compare is False
            ' but Or makes the condition True, so 3 is written again and ohds_InternRegelnr is
            ' raised.
            If GetIntegerValue("ohds_InternRegelnr") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_InternRegelnr", value)
                NotifyPropertyChanged("ohds_InternRegelnr")
            End If
        End Set
    End Property

    Public Property ohds_InternArtikelnr As Integer
        Get
            Return GetIntegerValue("ohds_InternArtikelnr")
        End Get
        Set(value As Integer)
            ' ohds_InternArtikelnr (Integer) and ohds_Artikelnr (String) are separate columns with
            ' no link kept here, so a caller who changes the article must set both.
            If GetIntegerValue("ohds_InternArtikelnr") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_InternArtikelnr", value)
                NotifyPropertyChanged("ohds_InternArtikelnr")
            End If
        End Set
    End Property


    Public Property ohds_Artikelnr As String
        Get
            Return GetStringValue("ohds_Artikelnr")
        End Get
        Set(value As String)
            ' String.Equals is ordinal and case-sensitive, and it treats Nothing as different from
            ' "". So "abc" to "ABC" counts as a change, and so does "" over Nothing. This differs
            ' from the <> comparison in DboRelAdresRow.
            If Not String.Equals(GetStringValue("ohds_Artikelnr"), value) Or OverwriteMode Then
                ' Under the ordinal compare a trailing space also counts: "A1 " over "A1" is
                ' written and raises ohds_Artikelnr.
                SetStringValue("ohds_Artikelnr", value)
                NotifyPropertyChanged("ohds_Artikelnr")
            End If
        End Set
    End Property

    Public Property ohds_Omschrijving As String
        Get
            Return GetStringValue("ohds_Omschrijving")
        End Get
        Set(value As String)
            ' No length or content check is made here; whatever string arrives goes to
            ' SetStringValue, including Nothing.
            If Not String.Equals(GetStringValue("ohds_Omschrijving"), value) Or OverwriteMode Then
                SetStringValue("ohds_Omschrijving", value)
                NotifyPropertyChanged("ohds_Omschrijving")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal equality ignores scale: 12.5 and 12.50 compare equal. Assigning 12.50 over 12.5
    ''' therefore keeps the stored value and raises no event unless OverwriteMode is set.
    ''' </summary>
    Public Property ohds_BrutoprijsArtikelStam As Decimal
        Get
            Return GetDecimalValue("ohds_BrutoprijsArtikelStam")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ohds_BrutoprijsArtikelStam") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_BrutoprijsArtikelStam", value)
                NotifyPropertyChanged("ohds_BrutoprijsArtikelStam")
            End If
        End Set
    End Property

    Public Property ohds_BrutoprijsOorspronkelijk As Decimal
        Get
            Return GetDecimalValue("ohds_BrutoprijsOorspronkelijk")
        End Get
        Set(value As Decimal)
            ' Each ...Oorspronkelijk column is independent of its current counterpart; no setter
            ' copies one into the other, so keeping the original price apart from the edited one
            ' is up to the caller.
            If GetDecimalValue("ohds_BrutoprijsOorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_BrutoprijsOorspronkelijk", value)
                NotifyPropertyChanged("ohds_BrutoprijsOorspronkelijk")
            End If
        End Set
    End Property

    Public Property ohds_Brutoprijs As Decimal
        Get
            Return GetDecimalValue("ohds_Brutoprijs")
        End Get
        Set(value As Decimal)
            ' Example: with 19.95 stored, assigning 19.96 writes and raises ohds_Brutoprijs, while
            ' assigning 19.95 is skipped.
            If GetDecimalValue("ohds_Brutoprijs") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_Brutoprijs", value)
                NotifyPropertyChanged("ohds_Brutoprijs")
            End If
        End Set
    End Property

    Public Property ohds_KortingspercOorspronkelijk As Decimal
        Get
            Return GetDecimalValue("ohds_KortingspercOorspronkelijk")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ohds_KortingspercOorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_KortingspercOorspronkelijk", value)
                NotifyPropertyChanged("ohds_KortingspercOorspronkelijk")
            End If
        End Set
    End Property

    Public Property ohds_Kortingsperc As Decimal
        Get
            Return GetDecimalValue("ohds_Kortingsperc")
        End Get
        Set(value As Decimal)
            ' Any Decimal is accepted, so 150 or -5 is stored as readily as a value from 0 to 100;
            ' no range check is made in this setter.
            If GetDecimalValue("ohds_Kortingsperc") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_Kortingsperc", value)
                NotifyPropertyChanged("ohds_Kortingsperc")
            End If
        End Set
    End Property


    Public Property ohds_KortingsCode As Integer
        Get
            Return GetIntegerValue("ohds_KortingsCode")
        End Get
        Set(value As Integer)
            ' Integer code with no validation; any number, including 0 or a negative one, is
            ' written when it differs from the stored value.
            If GetIntegerValue("ohds_KortingsCode") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_KortingsCode", value)
                NotifyPropertyChanged("ohds_KortingsCode")
            End If
        End Set
    End Property

    Public Property ohds_NettoprijsOorspronkelijk As Decimal
        Get
            Return GetDecimalValue("ohds_NettoprijsOorspronkelijk")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ohds_NettoprijsOorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_NettoprijsOorspronkelijk", value)
                NotifyPropertyChanged("ohds_NettoprijsOorspronkelijk")
            End If
        End Set
    End Property

    Public Property ohds_Nettoprijs As Decimal
        Get
            Return GetDecimalValue("ohds_Nettoprijs")
        End Get
        Set(value As Decimal)
            ' Nothing here derives the net price from ohds_Brutoprijs and ohds_Kortingsperc; for
            ' example, a Brutoprijs of 100 and a Kortingsperc of 10 do not set this column to 90,
            ' and changing either leaves this column and its event untouched.
            If GetDecimalValue("ohds_Nettoprijs") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_Nettoprijs", value)
                NotifyPropertyChanged("ohds_Nettoprijs")
            End If
        End Set
    End Property

    Public Property ohds_AantalOorspronkelijk As Decimal
        Get
            Return GetDecimalValue("ohds_AantalOorspronkelijk")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ohds_AantalOorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_AantalOorspronkelijk", value)
                NotifyPropertyChanged("ohds_AantalOorspronkelijk")
            End If
        End Set
    End Property

    Public Property ohds_Aantal As Decimal
        Get
            Return GetDecimalValue("ohds_Aantal")
        End Get
        Set(value As Decimal)
            ' Decimal keeps fractional amounts such as 2.5 exactly, and no rounding or sign check
            ' happens here, so -2.5 is stored too.
            If GetDecimalValue("ohds_Aantal") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_Aantal", value)
                NotifyPropertyChanged("ohds_Aantal")
            End If
        End Set
    End Property

    Public Property ohds_AantalTeLeveren As Decimal
        Get
            Return GetDecimalValue("ohds_AantalTeLeveren")
        End Get
        Set(value As Decimal)
            ' ohds_AantalTeLeveren and ohds_AantalBO are not recomputed when ohds_Aantal changes.
            ' For example, with ohds_Aantal at 5 and ohds_AantalTeLeveren at 5, setting
            ' ohds_Aantal to 3 leaves ohds_AantalTeLeveren at 5.
            If GetDecimalValue("ohds_AantalTeLeveren") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_AantalTeLeveren", value)
                NotifyPropertyChanged("ohds_AantalTeLeveren")
            End If
        End Set
    End Property

    Public Property ohds_AantalBO As Decimal
        Get
            Return GetDecimalValue("ohds_AantalBO")
        End Get
        Set(value As Decimal)
            ' Example: with 0 stored, assigning 1.5 writes and raises ohds_AantalBO; resetting it
            ' to 0 later raises the event again.
            If GetDecimalValue("ohds_AantalBO") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_AantalBO", value)
                NotifyPropertyChanged("ohds_AantalBO")
            End If
        End Set
    End Property

    Public Property ohds_PrijsEenheid As Int16
        Get
            Return GetShortValue("ohds_PrijsEenheid")
        End Get
        Set(value As Int16)
            ' Int16 like ohds_Filiaalnr, so a price unit above 32767 cannot reach this setter.
            If GetShortValue("ohds_PrijsEenheid") <> value Or OverwriteMode Then
                SetShortValue("ohds_PrijsEenheid", value)
                NotifyPropertyChanged("ohds_PrijsEenheid")
            End If
        End Set
    End Property

    Public Property ohds_VerpakkingsEenheid As String
        Get
            Return GetStringValue("ohds_VerpakkingsEenheid")
        End Get
        Set(value As String)
            ' Holds text, while ohds_Verkoopeenheid below is a Decimal; the two are compared by
            ' different rules, ordinal string equality here and numeric equality there.
            If Not String.Equals(GetStringValue("ohds_VerpakkingsEenheid"), value) Or OverwriteMode Then
                SetStringValue("ohds_VerpakkingsEenheid", value)
                NotifyPropertyChanged("ohds_VerpakkingsEenheid")
            End If
        End Set
    End Property

    Public Property ohds_Verkoopeenheid As Decimal
        Get
            Return GetDecimalValue("ohds_Verkoopeenheid")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ohds_Verkoopeenheid") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_Verkoopeenheid", value)
                NotifyPropertyChanged("ohds_Verkoopeenheid")
            End If
        End Set
    End Property


    Public Property ohds_Btwcode As Integer
        Get
            Return GetIntegerValue("ohds_Btwcode")
        End Get
        Set(value As Integer)
            ' Integer compare with no lookup or validation of the code value; 0 is stored like any
            ' other number.
            If GetIntegerValue("ohds_Btwcode") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_Btwcode", value)
                NotifyPropertyChanged("ohds_Btwcode")
            End If
        End Set
    End Property


    Public Property ohds_Regelsoort As String
        Get
            Return GetStringValue("ohds_Regelsoort")
        End Get
        Set(value As String)
            ' Ordinal compare as in ohds_Artikelnr; any text, including Nothing, is accepted
            ' without being checked against a fixed set of values.
            If Not String.Equals(GetStringValue("ohds_Regelsoort"), value) Or OverwriteMode Then
                SetStringValue("ohds_Regelsoort", value)
                NotifyPropertyChanged("ohds_Regelsoort")
            End If
        End Set
    End Property


    Public Property ohds_RegelTotaal As Decimal
        Get
            Return GetDecimalValue("ohds_RegelTotaal")
        End Get
        Set(value As Decimal)
            ' Not recalculated from price and quantity: raising ohds_Aantal from 2 to 3 leaves
            ' ohds_RegelTotaal and its event unchanged until this setter is called.
            If GetDecimalValue("ohds_RegelTotaal") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_RegelTotaal", value)
                NotifyPropertyChanged("ohds_RegelTotaal")
            End If
        End Set
    End Property


    Public Property ohds_ArtikelGroep As Integer
        Get
            Return GetIntegerValue("ohds_ArtikelGroep")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ohds_ArtikelGroep") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_ArtikelGroep", value)
                NotifyPropertyChanged("ohds_ArtikelGroep")
            End If
        End Set
    End Property


    Public Property ohds_Kourantheidskode As String
        Get
            Return GetStringValue("ohds_Kourantheidskode")
        End Get
        Set(value As String)
            If Not String.Equals(GetStringValue("ohds_Kourantheidskode"), value) Or OverwriteMode Then
                SetStringValue("ohds_Kourantheidskode", value)
                NotifyPropertyChanged("ohds_Kourantheidskode")
            End If
        End Set
    End Property


    Public Property ohds_Kode_Voorraad As Int16
        Get
            Return GetShortValue("ohds_Kode_Voorraad")
        End Get
        Set(value As Int16)
            If GetShortValue("ohds_Kode_Voorraad") <> value Or OverwriteMode Then
                SetShortValue("ohds_Kode_Voorraad", value)
                NotifyPropertyChanged("ohds_Kode_Voorraad")
            End If
        End Set
    End Property

    Public Property ohds_PartsnetOpgehaald As Int16
        Get
            Return GetShortValue("ohds_PartsnetOpgehaald")
        End Get
        Set(value As Int16)
            If GetShortValue("ohds_PartsnetOpgehaald") <> value Or OverwriteMode Then
                SetShortValue("ohds_PartsnetOpgehaald", value)
                NotifyPropertyChanged("ohds_PartsnetOpgehaald")
            End If
        End Set
    End Property

    Public Property ohds_PrijsAangepastDoorGebruiker As Integer
        Get
            Return GetIntegerValue("ohds_PrijsAangepastDoorGebruiker")
        End Get
        Set(value As Integer)
            ' Stored as Integer, not Boolean; any number is accepted and compared numerically, so
            ' 2 over 1 counts as a change.
            If GetIntegerValue("ohds_PrijsAangepastDoorGebruiker") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_PrijsAangepastDoorGebruiker", value)
                NotifyPropertyChanged("ohds_PrijsAangepastDoorGebruiker")
            End If
        End Set
    End Property

    Public Property ohds_RegelStatus As Integer
        Get
            Return GetIntegerValue("ohds_RegelStatus")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ohds_RegelStatus") <> value Or OverwriteMode Then
                ' Any Integer is accepted; the setter keeps no list of allowed states and does no
                ' transition check, so a jump from 1 to 5 is written just like a move from 1 to 2.
                SetIntegerValue("ohds_RegelStatus", value)
                NotifyPropertyChanged("ohds_RegelStatus")
            End If
        End Set
    End Property

    Public Property ohds_AantalBesteld As Decimal
        Get
            Return GetDecimalValue("ohds_AantalBesteld")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ohds_AantalBesteld") <> value Or OverwriteMode Then
                ' Another Decimal quantity kept apart from ohds_Aantal and
                ' ohds_AantalOorspronkelijk; no setter here keeps them in step.
                SetDecimalValue("ohds_AantalBesteld", value)
                NotifyPropertyChanged("ohds_AantalBesteld")
            End If
        End Set
    End Property


    Public Property TmsCreate As DateTime
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
        Set(value As DateTime)
            ' DateTime equality compares ticks only and ignores Kind, so a Utc value with the same
            ' ticks as a stored Local value counts as unchanged and is not written outside
            ' OverwriteMode.
            If GetDateTimeValue("TmsCreate") <> value Or OverwriteMode Then
                ' Nothing in this class fills TmsCreate when a row is created; it changes only
                ' when this setter is called.
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
    End Property

    Public Property ohds_LinkID As Guid
        Get
            Return GetGUIDValue("ohds_LinkID")
        End Get
        Set(value As Guid)
            If GetGUIDValue("ohds_LinkID") <> value Or OverwriteMode Then
                ' Guid compare as in ohds_ID; this column is only written, never checked against
                ' ohds_ID or ohds_OrderDetailID.
                SetGUIDValue("ohds_LinkID", value)
                NotifyPropertyChanged("ohds_LinkID")
            End If
        End Set
    End Property

    Public Property ohds_GipLip As Decimal
        Get
            Return GetDecimalValue("ohds_GipLip")
        End Get
        Set(value As Decimal)
            If GetDecimalValue("ohds_GipLip") <> value Or OverwriteMode Then
                SetDecimalValue("ohds_GipLip", value)
                NotifyPropertyChanged("ohds_GipLip")
            End If
        End Set
    End Property

    Public Property ohds_Soort As Integer
        Get
            Return GetIntegerValue("ohds_Soort")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ohds_Soort") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_Soort", value)
                NotifyPropertyChanged("ohds_Soort")
            End If
        End Set
    End Property

    Public Property ohds_Verkopernr As Integer
        Get
            Return GetIntegerValue("ohds_Verkopernr")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ohds_Verkopernr") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_Verkopernr", value)
                NotifyPropertyChanged("ohds_Verkopernr")
            End If
        End Set
    End Property

    Public Property ohds_Markering As Integer
        Get
            Return GetIntegerValue("ohds_Markering")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ohds_Markering") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_Markering", value)
                NotifyPropertyChanged("ohds_Markering")
            End If
        End Set
    End Property


    Public Property ohds_Faktuurnr As Integer
        Get
            Return GetIntegerValue("ohds_Faktuurnr")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ohds_Faktuurnr") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_Faktuurnr", value)
                NotifyPropertyChanged("ohds_Faktuurnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The enum is stored as its Integer value. The getter casts whatever number is stored, so a
    ''' value with no matching member comes back as an undefined enum value instead of failing.
    ''' </summary>
    Public Property ohds_Printen As Core.Enums.EwPrintMode
        Get
            Return CType(GetIntegerValue("ohds_Printen"), Core.Enums.EwPrintMode)
        End Get
        Set(value As Core.Enums.EwPrintMode)
            ' The stored integer is compared with the enum's underlying value, so equality is
            ' numeric.
            If GetIntegerValue("ohds_Printen") <> value Or OverwriteMode Then
                ' The enum passes in as its number and the getter casts that number back, so a
                ' round trip returns the same member; an undefined number cast to EwPrintMode,
                ' such as 99, is stored and read back as 99.
                SetIntegerValue("ohds_Printen", value)
                NotifyPropertyChanged("ohds_Printen")
            End If
        End Set
    End Property

    Public Property ohds_VerwerkingsID As Integer
        Get
            Return GetIntegerValue("ohds_VerwerkingsID")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ohds_VerwerkingsID") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_VerwerkingsID", value)
                NotifyPropertyChanged("ohds_VerwerkingsID")
            End If
        End Set
    End Property


    Public Property ohds_VerwerkingKostenKent As Boolean
        Get
            Return GetBooleanValue("ohds_VerwerkingKostenKent")
        End Get
        Set(value As Boolean)
            ' A Boolean has two states, so outside OverwriteMode each assignment either flips the
            ' flag and notifies, or does nothing.
            If GetBooleanValue("ohds_VerwerkingKostenKent") <> value Or OverwriteMode Then
                SetBooleanValue("ohds_VerwerkingKostenKent", value)
                NotifyPropertyChanged("ohds_VerwerkingKostenKent")
            End If
        End Set
    End Property

    Public Property ohds_BovagKode As Integer
        Get
            Return GetIntegerValue("ohds_BovagKode")
        End Get
        Set(value As Integer)
            If GetIntegerValue("ohds_BovagKode") <> value Or OverwriteMode Then
                SetIntegerValue("ohds_BovagKode", value)
                NotifyPropertyChanged("ohds_BovagKode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The only nullable property in this class, so callers can tell an empty column (Nothing) from
    ''' a stored 0. The getter reports DBNull as Nothing and the setter writes Nothing as DBNull.
    ''' </summary>
    Public Property ohds_KostprijsArbeid As Decimal?
		Get
		    ' The DBNull check runs before the typed getter, so an empty column returns Nothing
		    ' instead of going through GetDecimalValue.
		    If m_linkedDataRow.IsNull("ohds_KostprijsArbeid") Then Return Nothing
		    Return GetDecimalValue("ohds_KostprijsArbeid")
		End Get
		Set(value As Decimal?)
			' OrElse short-circuits, unlike the Or in the other setters. With plain Boolean
			' operands the result is the same.
			If Not Nullable.Equals(Of Decimal)(GetDecimalValue("ohds_KostprijsArbeid"), value) OrElse OverwriteMode Then
				' Unlike the other setters, this assigns the linked row's column directly by name
				' instead of through a typed Set helper.
				m_linkedDataRow("ohds_KostprijsArbeid") = If(value.HasValue, CObj(value.Value), DBNull.Value)
				' CObj gives both branches of If the type Object, so DBNull.Value can stand in for
				' a missing number. Example: assigning Nothing over a stored 0 is a change, since
				' Nullable.Equals sees a value against no value, so the column becomes DBNull and
				' this event fires.
				NotifyPropertyChanged("ohds_KostprijsArbeid")
			End If
		End Set
	End Property

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Builds an instance without a DataRow; what the getters read before a row is attached is up
    ''' to the base class.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' The row's column names must match the strings in the accessors, such as "ohds_ID"; the
    ''' constructor passes dr on without checking them.
    ''' </summary>
    Public Sub New(dr As DataRow)
        MyBase.New(dr)
    End Sub
#End Region


End Class
