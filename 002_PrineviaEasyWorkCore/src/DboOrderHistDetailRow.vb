' Wraps a linked DataRow in typed properties, one per column, where a single string literal names
' both the column and the property-changed notification. Each getter reads through a typed
' base-class reader such as GetIntegerValue or GetDecimalValue. Each setter first reads the
' current value, writes through the matching typed writer only when the value differs or
' OverwriteMode is set, and then raises NotifyPropertyChanged. The row and OverwriteMode belong to
' the inherited ExtDataRowMapper, so all properties share them. ohd_KostprijsArbeid alone skips
' the typed writer and handles DBNull itself, and the DataRow constructor hands the row to the
' base.
Imports Prinevia.QuickORM


''' <summary>
''' dbo_Order_Hist_DetailRowRow
''' </summary>
<Serializable> _
Public Class DboOrderHistDetailRow
    Inherits Prinevia.QuickORM.ExtDataRowMapper(Of DboOrderHistDetailRow)
    ''' <summary>
    ''' Each property uses one type family (Short here) for its read, its comparison and its write.
    ''' The same literal serves as column name and notification name, so renaming a property or a
    ''' column means changing the literal in all three places inside it.
    ''' </summary>
    Public Property ohd_Filiaalnr As System.Int16
        Set(ByVal value As System.Int16)
            ' VB's Or does not short-circuit, so the current value is read even when OverwriteMode
            ' is True. With OverwriteMode False, passing the stored value again (3 over a stored
            ' 3) writes nothing and raises no notification. With OverwriteMode True, the write and
            ' the notification happen regardless.
            If Not (GetShortValue("ohd_Filiaalnr") = value) Or OverwriteMode Then
                SetShortValue("ohd_Filiaalnr", value)
                ' The notification is raised only after the write, so a listener that reads the
                ' property back sees the new value. For binding listeners watching this property
                ' to refresh, the string must equal the property name.
                NotifyPropertyChanged("ohd_Filiaalnr")
            End If
        End Set
        Get
            ' Nothing is cached in this class; every get calls the base reader again.
            Return GetShortValue("ohd_Filiaalnr")
        End Get
    End Property

    Public Property ohd_Faktuurnr As System.Int32
        Set(ByVal value As System.Int32)
            ' Integer comparison is exact. For example, storing 1000 over 1000 is skipped, while
            ' 1000 over 999 writes and notifies.
            If Not (GetIntegerValue("ohd_Faktuurnr") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_Faktuurnr", value)
                NotifyPropertyChanged("ohd_Faktuurnr")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_Faktuurnr")
        End Get
    End Property

    Public Property ohd_Ordernr As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_Ordernr") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_Ordernr", value)
                ' As with the other setters, no validation happens here. Zero and negative numbers
                ' pass through to SetIntegerValue unchanged.
                NotifyPropertyChanged("ohd_Ordernr")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_Ordernr")
        End Get
    End Property

    Public Property ohd_Orderdatum As System.DateTime
        Set(ByVal value As System.DateTime)
            ' DateTime <> compares Ticks only and ignores Kind. A value with the same ticks but a
            ' different Kind (Local versus Utc) counts as unchanged and is not written unless
            ' OverwriteMode is set. A difference of a single tick does count as a change.
            If GetDateTimeValue("ohd_Orderdatum") <> value Or OverwriteMode Then
                SetDateTimeValue("ohd_Orderdatum", value)
                NotifyPropertyChanged("ohd_Orderdatum")
            End If
        End Set
        Get
            Return GetDateTimeValue("ohd_Orderdatum")
        End Get
    End Property

    Public Property ohd_Regelnr As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_Regelnr") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_Regelnr", value)
                NotifyPropertyChanged("ohd_Regelnr")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_Regelnr")
        End Get
    End Property

    Public Property ohd_RegelnrOrder As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_RegelnrOrder") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_RegelnrOrder", value)
                NotifyPropertyChanged("ohd_RegelnrOrder")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_RegelnrOrder")
        End Get
    End Property

    Public Property ohd_RegelnrPakbon As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_RegelnrPakbon") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_RegelnrPakbon", value)
                NotifyPropertyChanged("ohd_RegelnrPakbon")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_RegelnrPakbon")
        End Get
    End Property

    Public Property ohd_Pakbonnr As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_Pakbonnr") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_Pakbonnr", value)
                NotifyPropertyChanged("ohd_Pakbonnr")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_Pakbonnr")
        End Get
    End Property

    Public Property ohd_Pakbondatum As System.DateTime
        Set(ByVal value As System.DateTime)
            ' This uses the same Ticks-only comparison as ohd_Orderdatum, so a change of Kind
            ' alone is not stored.
            If GetDateTimeValue("ohd_Pakbondatum") <> value Or OverwriteMode Then
                SetDateTimeValue("ohd_Pakbondatum", value)
                NotifyPropertyChanged("ohd_Pakbondatum")
            End If
        End Set
        Get
            Return GetDateTimeValue("ohd_Pakbondatum")
        End Get
    End Property

    Public Property ohd_InternArtikelnr As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_InternArtikelnr") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_InternArtikelnr", value)
                NotifyPropertyChanged("ohd_InternArtikelnr")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_InternArtikelnr")
        End Get
    End Property

    Public Property ohd_Artikelnr As System.String
        Set(ByVal value As System.String)
            ' The shared String.Equals is ordinal and case-sensitive and accepts Nothing on either
            ' side. Nothing equals only Nothing, so Nothing and "" count as different values here.
            ' Changing "abc" to "ABC" also writes and notifies.
            If Not String.Equals(GetStringValue("ohd_Artikelnr"), value) Or OverwriteMode Then
                SetStringValue("ohd_Artikelnr", value)
                NotifyPropertyChanged("ohd_Artikelnr")
            End If
        End Set
        Get
            Return GetStringValue("ohd_Artikelnr")
        End Get
    End Property

    Public Property ohd_Omschrijving As System.String
        Set(ByVal value As System.String)
            ' This uses the same ordinal comparison as ohd_Artikelnr, and whitespace counts, so
            ' "abc " over "abc" is a change that gets written.
            If Not String.Equals(GetStringValue("ohd_Omschrijving"), value) Or OverwriteMode Then
                SetStringValue("ohd_Omschrijving", value)
                NotifyPropertyChanged("ohd_Omschrijving")
            End If
        End Set
        Get
            Return GetStringValue("ohd_Omschrijving")
        End Get
    End Property

    Public Property ohd_GipLip As System.Decimal
        Set(ByVal value As System.Decimal)
            ' Decimal <> compares numeric value, not scale. Setting 1.00 over a stored 1.0 is
            ' treated as equal, so nothing is written and the stored scale stays unless
            ' OverwriteMode forces the write.
            If GetDecimalValue("ohd_GipLip") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_GipLip", value)
                NotifyPropertyChanged("ohd_GipLip")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_GipLip")
        End Get
    End Property

    Public Property ohd_BrutoprijsArtikelStam As System.Decimal
        Set(ByVal value As System.Decimal)
            If GetDecimalValue("ohd_BrutoprijsArtikelStam") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_BrutoprijsArtikelStam", value)
                NotifyPropertyChanged("ohd_BrutoprijsArtikelStam")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_BrutoprijsArtikelStam")
        End Get
    End Property

    Public Property ohd_Brutoprijsoorspronkelijk As System.Decimal
        Set(ByVal value As System.Decimal)
            If GetDecimalValue("ohd_Brutoprijsoorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_Brutoprijsoorspronkelijk", value)
                NotifyPropertyChanged("ohd_Brutoprijsoorspronkelijk")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_Brutoprijsoorspronkelijk")
        End Get
    End Property

    Public Property ohd_Brutoprijs As System.Decimal
        Set(ByVal value As System.Decimal)
            If GetDecimalValue("ohd_Brutoprijs") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_Brutoprijs", value)
                NotifyPropertyChanged("ohd_Brutoprijs")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_Brutoprijs")
        End Get
    End Property

    Public Property ohd_KortingspercOorspronkelijk As System.Decimal
        Set(ByVal value As System.Decimal)
            If GetDecimalValue("ohd_KortingspercOorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_KortingspercOorspronkelijk", value)
                NotifyPropertyChanged("ohd_KortingspercOorspronkelijk")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_KortingspercOorspronkelijk")
        End Get
    End Property

    Public Property ohd_Kortingsperc As System.Decimal
        Set(ByVal value As System.Decimal)
            ' This is a plain stored Decimal. No range is enforced here, so values such as -5 or
            ' 150 reach SetDecimalValue as given.
            If GetDecimalValue("ohd_Kortingsperc") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_Kortingsperc", value)
                NotifyPropertyChanged("ohd_Kortingsperc")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_Kortingsperc")
        End Get
    End Property

    Public Property ohd_KortingsCode As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_KortingsCode") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_KortingsCode", value)
                NotifyPropertyChanged("ohd_KortingsCode")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_KortingsCode")
        End Get
    End Property

    Public Property ohd_NettoprijsOorspronkelijk As System.Decimal
        Set(ByVal value As System.Decimal)
            If GetDecimalValue("ohd_NettoprijsOorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_NettoprijsOorspronkelijk", value)
                NotifyPropertyChanged("ohd_NettoprijsOorspronkelijk")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_NettoprijsOorspronkelijk")
        End Get
    End Property

    Public Property ohd_Nettoprijs As System.Decimal
        Set(ByVal value As System.Decimal)
            ' ohd_Nettoprijs is stored, not derived. No setter in this class recalculates it when
            ' ohd_Brutoprijs or ohd_Kortingsperc changes, so keeping them consistent is up to the
            ' caller.
            If GetDecimalValue("ohd_Nettoprijs") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_Nettoprijs", value)
                NotifyPropertyChanged("ohd_Nettoprijs")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_Nettoprijs")
        End Get
    End Property

    Public Property ohd_AantalOorspronkelijk As System.Decimal
        Set(ByVal value As System.Decimal)
            If GetDecimalValue("ohd_AantalOorspronkelijk") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_AantalOorspronkelijk", value)
                NotifyPropertyChanged("ohd_AantalOorspronkelijk")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_AantalOorspronkelijk")
        End Get
    End Property

    Public Property ohd_Aantal As System.Decimal
        Set(ByVal value As System.Decimal)
            ' Setting ohd_Aantal does not touch ohd_AantalOorspronkelijk, ohd_AantalTeLeveren,
            ' ohd_AantalBO or ohd_AantalBesteld. Each quantity column changes only through its own
            ' setter.
            If GetDecimalValue("ohd_Aantal") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_Aantal", value)
                NotifyPropertyChanged("ohd_Aantal")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_Aantal")
        End Get
    End Property

    Public Property ohd_AantalTeLeveren As System.Decimal
        Set(ByVal value As System.Decimal)
            If GetDecimalValue("ohd_AantalTeLeveren") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_AantalTeLeveren", value)
                NotifyPropertyChanged("ohd_AantalTeLeveren")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_AantalTeLeveren")
        End Get
    End Property

    Public Property ohd_AantalBO As System.Decimal
        Set(ByVal value As System.Decimal)
            If GetDecimalValue("ohd_AantalBO") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_AantalBO", value)
                NotifyPropertyChanged("ohd_AantalBO")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_AantalBO")
        End Get
    End Property

    ''' <summary>
    ''' The Int16 parameter limits values to -32768 through 32767. Converting a larger Integer to
    ''' pass in fails with an OverflowException before the setter runs.
    ''' </summary>
    Public Property ohd_PrijsEenheid As System.Int16
        Set(ByVal value As System.Int16)
            If Not (GetShortValue("ohd_PrijsEenheid") = value) Or OverwriteMode Then
                SetShortValue("ohd_PrijsEenheid", value)
                NotifyPropertyChanged("ohd_PrijsEenheid")
            End If
        End Set
        Get
            Return GetShortValue("ohd_PrijsEenheid")
        End Get
    End Property

    Public Property ohd_VerpakkingsEenheid As System.String
        Set(ByVal value As System.String)
            ' No trimming, casing or length handling happens in this class; the value goes to
            ' SetStringValue unchanged.
            If Not String.Equals(GetStringValue("ohd_VerpakkingsEenheid"), value) Or OverwriteMode Then
                SetStringValue("ohd_VerpakkingsEenheid", value)
                NotifyPropertyChanged("ohd_VerpakkingsEenheid")
            End If
        End Set
        Get
            Return GetStringValue("ohd_VerpakkingsEenheid")
        End Get
    End Property

    Public Property ohd_Verkoopeenheid As System.Decimal
        Set(ByVal value As System.Decimal)
            If GetDecimalValue("ohd_Verkoopeenheid") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_Verkoopeenheid", value)
                NotifyPropertyChanged("ohd_Verkoopeenheid")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_Verkoopeenheid")
        End Get
    End Property

    Public Property ohd_Btwcode As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_Btwcode") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_Btwcode", value)
                NotifyPropertyChanged("ohd_Btwcode")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_Btwcode")
        End Get
    End Property

    Public Property ohd_Soort As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_Soort") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_Soort", value)
                NotifyPropertyChanged("ohd_Soort")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_Soort")
        End Get
    End Property

    Public Property ohd_Regelsoort As System.String
        Set(ByVal value As System.String)
            If Not String.Equals(GetStringValue("ohd_Regelsoort"), value) Or OverwriteMode Then
                SetStringValue("ohd_Regelsoort", value)
                NotifyPropertyChanged("ohd_Regelsoort")
            End If
        End Set
        Get
            Return GetStringValue("ohd_Regelsoort")
        End Get
    End Property

    Public Property ohd_RegelTotaal As System.Decimal
        Set(ByVal value As System.Decimal)
            ' ohd_RegelTotaal is likewise stored as given. Changing ohd_Nettoprijs or ohd_Aantal
            ' does not update it here, so a stale total persists until someone sets it.
            If GetDecimalValue("ohd_RegelTotaal") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_RegelTotaal", value)
                NotifyPropertyChanged("ohd_RegelTotaal")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_RegelTotaal")
        End Get
    End Property

    Public Property ohd_RegelTotaalInclBTW As System.Decimal
        Set(ByVal value As System.Decimal)
            ' This total is also not computed from ohd_RegelTotaal and ohd_Btwcode in this class;
            ' it changes only when this setter is called.
            If GetDecimalValue("ohd_RegelTotaalInclBTW") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_RegelTotaalInclBTW", value)
                NotifyPropertyChanged("ohd_RegelTotaalInclBTW")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_RegelTotaalInclBTW")
        End Get
    End Property

    Public Property ohd_ArtikelGroep As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_ArtikelGroep") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_ArtikelGroep", value)
                NotifyPropertyChanged("ohd_ArtikelGroep")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_ArtikelGroep")
        End Get
    End Property

    Public Property ohd_Kourantheidskode As System.String
        Set(ByVal value As System.String)
            If Not String.Equals(GetStringValue("ohd_Kourantheidskode"), value) Or OverwriteMode Then
                SetStringValue("ohd_Kourantheidskode", value)
                NotifyPropertyChanged("ohd_Kourantheidskode")
            End If
        End Set
        Get
            Return GetStringValue("ohd_Kourantheidskode")
        End Get
    End Property

    Public Property ohd_Kode_Voorraad As System.Int16
        Set(ByVal value As System.Int16)
            ' The comparison is on Short values, so passing 1 over a stored 1 is skipped even
            ' though the column is Int16 and the literal is an Integer.
            If Not (GetShortValue("ohd_Kode_Voorraad") = value) Or OverwriteMode Then
                SetShortValue("ohd_Kode_Voorraad", value)
                NotifyPropertyChanged("ohd_Kode_Voorraad")
            End If
        End Set
        Get
            Return GetShortValue("ohd_Kode_Voorraad")
        End Get
    End Property

    Public Property ohd_InternRegelnr As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_InternRegelnr") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_InternRegelnr", value)
                NotifyPropertyChanged("ohd_InternRegelnr")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_InternRegelnr")
        End Get
    End Property

    Public Property ohd_PartsnetOpgehaald As System.Int16
        Set(ByVal value As System.Int16)
            If Not (GetShortValue("ohd_PartsnetOpgehaald") = value) Or OverwriteMode Then
                SetShortValue("ohd_PartsnetOpgehaald", value)
                NotifyPropertyChanged("ohd_PartsnetOpgehaald")
            End If
        End Set
        Get
            Return GetShortValue("ohd_PartsnetOpgehaald")
        End Get
    End Property

    Public Property ohd_HFSPasnr As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_HFSPasnr") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_HFSPasnr", value)
                NotifyPropertyChanged("ohd_HFSPasnr")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_HFSPasnr")
        End Get
    End Property

    Public Property ohd_ReferentieKlant As System.String
        Set(ByVal value As System.String)
            If Not String.Equals(GetStringValue("ohd_ReferentieKlant"), value) Or OverwriteMode Then
                SetStringValue("ohd_ReferentieKlant", value)
                NotifyPropertyChanged("ohd_ReferentieKlant")
            End If
        End Set
        Get
            Return GetStringValue("ohd_ReferentieKlant")
        End Get
    End Property

    Public Property ohd_PrijsAangepastDoorGebruiker As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_PrijsAangepastDoorGebruiker") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_PrijsAangepastDoorGebruiker", value)
                NotifyPropertyChanged("ohd_PrijsAangepastDoorGebruiker")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_PrijsAangepastDoorGebruiker")
        End Get
    End Property

    Public Property ohd_Markering As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_Markering") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_Markering", value)
                NotifyPropertyChanged("ohd_Markering")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_Markering")
        End Get
    End Property

    Public Property ohd_Verkopernr As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_Verkopernr") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_Verkopernr", value)
                NotifyPropertyChanged("ohd_Verkopernr")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_Verkopernr")
        End Get
    End Property

    Public Property ohd_AantalBesteld As System.Decimal
        Set(ByVal value As System.Decimal)
            If GetDecimalValue("ohd_AantalBesteld") <> value Or OverwriteMode Then
                SetDecimalValue("ohd_AantalBesteld", value)
                NotifyPropertyChanged("ohd_AantalBesteld")
            End If
        End Set
        Get
            Return GetDecimalValue("ohd_AantalBesteld")
        End Get
    End Property

    Public Property TmsUpdate As System.DateTime
        Set(ByVal value As System.DateTime)
            ' The timestamp columns are ordinary properties. Nothing in this class sets TmsUpdate
            ' or TmsCreate when another property changes, so callers that need them current must
            ' assign them explicitly.
            If GetDateTimeValue("TmsUpdate") <> value Or OverwriteMode Then
                SetDateTimeValue("TmsUpdate", value)
                NotifyPropertyChanged("TmsUpdate")
            End If
        End Set
        Get
            Return GetDateTimeValue("TmsUpdate")
        End Get
    End Property

    Public Property TmsCreate As System.DateTime
        Set(ByVal value As System.DateTime)
            If GetDateTimeValue("TmsCreate") <> value Or OverwriteMode Then
                SetDateTimeValue("TmsCreate", value)
                NotifyPropertyChanged("TmsCreate")
            End If
        End Set
        Get
            Return GetDateTimeValue("TmsCreate")
        End Get
    End Property

    Public Property Uid As System.Int16
        Set(ByVal value As System.Int16)
            ' Uid shares the Short accessor pair used by ohd_Filiaalnr, with the same Int16 range
            ' limit on input.
            If Not (GetShortValue("Uid") = value) Or OverwriteMode Then
                SetShortValue("Uid", value)
                NotifyPropertyChanged("Uid")
            End If
        End Set
        Get
            Return GetShortValue("Uid")
        End Get
    End Property

    Public Property ohd_LinkID As System.Guid
        Set(ByVal value As System.Guid)
            ' Guid <> compares all 128 bits by value. A newly generated Guid will, in practice,
            ' differ from the stored one and be written, while reassigning the identical Guid is
            ' skipped.
            If GetGUIDValue("ohd_LinkID") <> value Or OverwriteMode Then
                SetGUIDValue("ohd_LinkID", value)
                NotifyPropertyChanged("ohd_LinkID")
            End If
        End Set
        Get
            Return GetGUIDValue("ohd_LinkID")
        End Get
    End Property

    Public Property ohd_UniqueID As System.Guid
        Set(ByVal value As System.Guid)
            ' No constructor here assigns ohd_UniqueID or ohd_LinkID. They hold whatever the row
            ' already contains until a caller sets them.
            If GetGUIDValue("ohd_UniqueID") <> value Or OverwriteMode Then
                SetGUIDValue("ohd_UniqueID", value)
                NotifyPropertyChanged("ohd_UniqueID")
            End If
        End Set
        Get
            Return GetGUIDValue("ohd_UniqueID")
        End Get
    End Property

    Public Property ohd_Printen As Prinevia.EasyWork.Core.Enums.EwPrintMode
        Set(ByVal value As Prinevia.EasyWork.Core.Enums.EwPrintMode)
            ' The enum is stored as its Integer value. CInt(value) is applied both in the
            ' comparison and in the write, so the column holds the underlying number of the
            ' EwPrintMode member.
            If Not (GetIntegerValue("ohd_Printen") = CInt(value)) Or OverwriteMode Then
                SetIntegerValue("ohd_Printen", CInt(value))
                NotifyPropertyChanged("ohd_Printen")
            End If
        End Set
        Get
            ' CType onto an enum does no validation. A stored integer that matches no EwPrintMode
            ' member comes back as that number typed as the enum, and falls to Case Else in a
            ' Select Case on the result.
            Return CType(GetIntegerValue("ohd_Printen"), Prinevia.EasyWork.Core.Enums.EwPrintMode)
        End Get
    End Property

    Public Property ohd_VerwerkingsID As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_VerwerkingsID") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_VerwerkingsID", value)
                NotifyPropertyChanged("ohd_VerwerkingsID")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_VerwerkingsID")
        End Get
    End Property

    Public Property ohd_VerwerkingKostenKent As System.Boolean
        Set(ByVal value As System.Boolean)
            ' Booleans are compared directly. Switching False to True writes and notifies once;
            ' setting True again does nothing unless OverwriteMode is on.
            If Not (GetBooleanValue("ohd_VerwerkingKostenKent") = value) Or OverwriteMode Then
                SetBooleanValue("ohd_VerwerkingKostenKent", value)
                NotifyPropertyChanged("ohd_VerwerkingKostenKent")
            End If
        End Set
        Get
            Return GetBooleanValue("ohd_VerwerkingKostenKent")
        End Get
    End Property

    Public Property ohd_AutoverkoopDetailGuid As System.Guid
        Set(ByVal value As System.Guid)
            ' This follows the same by-value Guid comparison as ohd_LinkID.
            If GetGUIDValue("ohd_AutoverkoopDetailGuid") <> value Or OverwriteMode Then
                SetGUIDValue("ohd_AutoverkoopDetailGuid", value)
                NotifyPropertyChanged("ohd_AutoverkoopDetailGuid")
            End If
        End Set
        Get
            Return GetGUIDValue("ohd_AutoverkoopDetailGuid")
        End Get
    End Property

    Public Property ohd_BovagKode As System.Int32
        Set(ByVal value As System.Int32)
            If Not (GetIntegerValue("ohd_BovagKode") = value) Or OverwriteMode Then
                SetIntegerValue("ohd_BovagKode", value)
                NotifyPropertyChanged("ohd_BovagKode")
            End If
        End Set
        Get
            Return GetIntegerValue("ohd_BovagKode")
        End Get
    End Property

    ''' <summary>
    ''' This is the only property typed Nullable(Of Decimal), so callers can pass Nothing, which
    ''' is stored and read back as DBNull.
    ''' </summary>
    Public Property ohd_KostprijsArbeid As System.Nullable(Of Decimal)
        Set(ByVal value As System.Nullable(Of Decimal))
            ' Nullable.Equals(Of Decimal) is True when both sides lack a value, or both have equal
            ' values (2.5 equals 2.50). The stored side comes from GetDecimalValue rather than an
            ' IsNull check, so whether a DBNull column matches Nothing depends on what that reader
            ' returns for null.
            If ((Not Nullable.Equals(Of Decimal)(Me.GetDecimalValue("ohd_KostprijsArbeid"), value)) _
                        Or Me.OverwriteMode) Then
                ' This setter writes the DataRow indexer directly instead of going through a
                ' typed setter. Nothing is written as DBNull. The indexer throws ArgumentException
                ' if the row's table has no column of this name.
                Me.m_linkedDataRow("ohd_KostprijsArbeid") = If(value.HasValue, CObj(value.Value), DBNull.Value)
                ' As in the typed setters, the notification follows the write, so listeners
                ' reading back see either the new number or Nothing.
                Me.NotifyPropertyChanged("ohd_KostprijsArbeid")
            End If
        End Set
        Get
            ' IsNull is checked first so a DBNull column yields Nothing (HasValue False) without
            ' passing through GetDecimalValue. IsNull also throws ArgumentException when the
            ' column does not exist.
            If Me.m_linkedDataRow.IsNull("ohd_KostprijsArbeid") Then Return Nothing
            ' On the non-null path the typed reader's result is returned with HasValue True. A
            ' stored 0 therefore reads back as 0, distinct from Nothing.
            Return Me.GetDecimalValue("ohd_KostprijsArbeid")
        End Get
    End Property

    ''' <summary>
    ''' This constructor sets no row itself. ohd_KostprijsArbeid dereferences m_linkedDataRow
    ''' directly, so that property needs a linked row before use.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' dr is passed to the base constructor. ohd_KostprijsArbeid indexes m_linkedDataRow by column
    ''' name, so dr's table must contain that column for the property to work.
    ''' </summary>
    Public Sub New(ByVal dr As DataRow)
        MyBase.New(dr)
    End Sub

End Class
