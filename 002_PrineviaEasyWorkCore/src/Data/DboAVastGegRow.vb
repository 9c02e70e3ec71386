#Region "Usings"

Imports System.Data.SqlTypes

Imports Prinevia.QuickORM
Imports Prinevia.EasyWork.Business.UI

Imports Prinevia.EasyWork.Business
Imports Prinevia.Common.[Public].Extensions.ListExtensions

#End Region

Namespace Data
''' <summary>
''' Maps the AVastGeg settings row onto typed properties and announces each real change by property
''' name. Formatter-based serialization of this class also needs ExtDataRowMapper to be
''' serializable.
''' </summary>
<Serializable>
Public Class DboAVastGegRow
	Inherits ExtDataRowMapper(Of DboAVastGegRow)

#Region "Public - Shared methods"

	''' <summary>
	''' Shared, so the type is available even when GetAVastGeg returns Nothing and there is no
	''' instance.
	''' </summary>
	Public Shared Function EmptyType() As Type
		' GetType is fixed at compile time to this exact class. Every call returns the same Type
		' object and needs no connection string or query.
		Return GetType(DboAVastGegRow)
	End Function

	''' <summary>
	''' Runs the query against connectionString on every call. This class keeps no cached copy, so
	''' each call returns a new instance built from the row as it stands at that moment.
	''' </summary>
	Public Shared Function GetAVastGeg(ByVal connectionString As String) As DboAVastGegRow
		' Starting from Nothing gives the function a defined result on the path where no row is
		' read. Only the branch below replaces it.
		Dim result As DboAVastGegRow = Nothing
		' The query takes TOP(1) with no ORDER BY, so the table is read as one settings row. If it
		' ever holds more than one row, SQL Server may return any of them, and the choice can
		' differ between calls.
		Dim dr As DataRow = New ExtSqlCommand("SELECT TOP(1) * FROM AVastGeg", False, connectionString).GetFirstDataRow
		' When the table is empty, no row comes back and result stays Nothing. Callers must test
		' for Nothing before they read any setting.
		If dr IsNot Nothing Then
			' The row goes through the DataRow constructor further down. This class reads no
			' column at this point, and each property looks up its own column by name only when it
			' is used.
			result = New DboAVastGegRow(dr)
		End If
		' One return covers both outcomes: a new wrapper when a row came back, otherwise Nothing.
		' No shared instance is kept, so every caller owns the object it gets.
		Return result
	End Function

#End Region

#Region "Public - Properties"

	''' <summary>
	''' Every property uses the property name as the same literal three times: for the read, the
	''' write and the notification. If a property is renamed without changing all three strings, the
	''' column lookup fails or listeners wait for a name that is never raised.
	''' </summary>
	Public Property cfg_Key As Integer
		Get
			' The getter has no field of its own. Each read calls GetIntegerValue with the column
			' name, so two reads are two lookups and each sees what the mapper holds at that
			' moment.
			Return GetIntegerValue("cfg_Key")
		End Get
		Set(ByVal Value As Integer)
			' The current value is compared before the write, so assigning the value already held
			' stores nothing and raises no event. A binding that writes back the value it just
			' read therefore cannot start a change loop. The write comes before the notification
			' so that handlers reading the property see the new value.
			If GetIntegerValue("cfg_Key") <> Value Then
				' SetIntegerValue is reached only after the check finds a difference. An Integer
				' covers -2147483648 to 2147483647, and this setter passes any of those values
				' through unchecked.
				SetIntegerValue("cfg_Key", Value)
				' One notification per real change, naming only this property. Going from 3 to 5
				' and then assigning 5 again gives exactly one notification, for the first
				' assignment.
				NotifyPropertyChanged("cfg_Key")
			End If
		End Set
	End Property

	''' <summary>
	''' Boolean columns use the same compare, write, notify steps. A Boolean has two values, so any
	''' assignment that gets past the check flips the stored flag.
	''' </summary>
	Public Property cfg_Betaalwijzes As Boolean
		Get
			' The setter calls GetBooleanValue directly rather than this Get. The getter and the
			' check in the setter therefore read the same column separately.
			Return GetBooleanValue("cfg_Betaalwijzes")
		End Get
		Set(ByVal Value As Boolean)
			' With False stored, assigning False ends here. Assigning True writes the flag and
			' then gives one notification named cfg_Betaalwijzes.
			If GetBooleanValue("cfg_Betaalwijzes") <> Value Then
				SetBooleanValue("cfg_Betaalwijzes", Value)
				NotifyPropertyChanged("cfg_Betaalwijzes")
			End If
		End Set
	End Property

	''' <summary>
	''' Nothing here reads or changes cfg_Betaalwijzes. The two flags can be set in any order and in
	''' any combination.
	''' </summary>
	Public Property cfg_BetaalwijzeDirectNaFaktuur As Boolean
		Get
			Return GetBooleanValue("cfg_BetaalwijzeDirectNaFaktuur")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_BetaalwijzeDirectNaFaktuur") <> Value Then
				SetBooleanValue("cfg_BetaalwijzeDirectNaFaktuur", Value)
				' The notification comes after SetBooleanValue, so a handler that reads
				' cfg_BetaalwijzeDirectNaFaktuur already gets the new flag.
				NotifyPropertyChanged("cfg_BetaalwijzeDirectNaFaktuur")
			End If
		End Set
	End Property

	''' <summary>
	''' The value comes from its own column, and no setter in this class reads it to change another
	''' setting.
	''' </summary>
	Public Property cfg_FinVoorraadadministratie As Boolean
		Get
			Return GetBooleanValue("cfg_FinVoorraadadministratie")
		End Get
		Set(ByVal Value As Boolean)
			' Assigning the stored flag again is a no-op, so refreshing a form that writes every
			' flag back gives no notification for this one.
			If GetBooleanValue("cfg_FinVoorraadadministratie") <> Value Then
				SetBooleanValue("cfg_FinVoorraadadministratie", Value)
				NotifyPropertyChanged("cfg_FinVoorraadadministratie")
			End If
		End Set
	End Property

	''' <summary>
	''' A caller holding an Integer must convert it to Short. Converting 40000 throws
	''' OverflowException before the setter body runs, so nothing is stored or notified.
	''' </summary>
	Public Property cfg_KlantKrediettermijn As Short
		Get
			Return GetShortValue("cfg_KlantKrediettermijn")
		End Get
		Set(ByVal Value As Short)
			' A Short holds -32768 to 32767. This setter accepts any value in that range,
			' including zero and negatives, for this day count.
			If GetShortValue("cfg_KlantKrediettermijn") <> Value Then
				' The write happens only after the check finds a difference, for example 30 stored
				' and 14 assigned. Assigning 30 again changes nothing.
				SetShortValue("cfg_KlantKrediettermijn", Value)
				NotifyPropertyChanged("cfg_KlantKrediettermijn")
			End If
		End Set
	End Property

	Public Property cfg_KlantKredietBepPerc As Decimal
		Get
			' GetDecimalValue is read again on every access. Code that uses the value in a
			' calculation should read it once if it needs one consistent number.
			Return GetDecimalValue("cfg_KlantKredietBepPerc")
		End Get
		Set(ByVal Value As Decimal)
			' Decimal <> compares the value, not the scale. With 2.5 stored, setting 2.50 counts
			' as no change, so the stored scale stays and no event fires.
			If GetDecimalValue("cfg_KlantKredietBepPerc") <> Value Then
				' Only a change in value reaches the write, so the scale held is the one from the
				' last assignment that differed in value.
				SetDecimalValue("cfg_KlantKredietBepPerc", Value)
				NotifyPropertyChanged("cfg_KlantKredietBepPerc")
			End If
		End Set
	End Property

	''' <summary>
	''' This Short has no tie to cfg_KlantKrediettermijn in this class. Each is read and written
	''' through its own column name.
	''' </summary>
	Public Property cfg_KlantKredietBepDagen As Short
		Get
			Return GetShortValue("cfg_KlantKredietBepDagen")
		End Get
		Set(ByVal Value As Short)
			' The check-then-write order means assigning the stored count, for example 8 over 8,
			' neither writes nor notifies.
			If GetShortValue("cfg_KlantKredietBepDagen") <> Value Then
				SetShortValue("cfg_KlantKredietBepDagen", Value)
				NotifyPropertyChanged("cfg_KlantKredietBepDagen")
			End If
		End Set
	End Property

	''' <summary>
	''' Any Decimal is stored here. Nothing limits the percentage to 0 to 100.
	''' </summary>
	Public Property cfg_KlantBetalingsKortPerc As Decimal
		Get
			' The Decimal is returned as the mapper holds it, with no rounding or scaling in this
			' getter.
			Return GetDecimalValue("cfg_KlantBetalingsKortPerc")
		End Get
		Set(ByVal Value As Decimal)
			' With 2 stored, assigning 2.0 fails the check because the values are equal. Assigning
			' 2.01 passes it and is written.
			If GetDecimalValue("cfg_KlantBetalingsKortPerc") <> Value Then
				SetDecimalValue("cfg_KlantBetalingsKortPerc", Value)
				NotifyPropertyChanged("cfg_KlantBetalingsKortPerc")
			End If
		End Set
	End Property

	''' <summary>
	''' This day count is not checked against cfg_KlantKrediettermijn or cfg_KlantKredietBepDagen.
	''' Any combination of the three is stored.
	''' </summary>
	Public Property cfg_KlantBetalingsKortDagen As Short
		Get
			' The getter reads only its own column and does no arithmetic with the other Short
			' settings.
			Return GetShortValue("cfg_KlantBetalingsKortDagen")
		End Get
		Set(ByVal Value As Short)
			If GetShortValue("cfg_KlantBetalingsKortDagen") <> Value Then
				' SetShortValue gets the assigned Short unchanged. There is no clamping, so -1 is
				' written like 14 would be.
				SetShortValue("cfg_KlantBetalingsKortDagen", Value)
				NotifyPropertyChanged("cfg_KlantBetalingsKortDagen")
			End If
		End Set
	End Property

	''' <summary>
	''' This flag is read on its own and does not affect how any other property here reads or
	''' writes.
	''' </summary>
	Public Property cfg_JournaalpostArtikelTegenKostprijs As Boolean
		Get
			Return GetBooleanValue("cfg_JournaalpostArtikelTegenKostprijs")
		End Get
		Set(ByVal Value As Boolean)
			' A change from True to False and one from False to True follow the same path: write
			' first, then notify.
			If GetBooleanValue("cfg_JournaalpostArtikelTegenKostprijs") <> Value Then
				SetBooleanValue("cfg_JournaalpostArtikelTegenKostprijs", Value)
				NotifyPropertyChanged("cfg_JournaalpostArtikelTegenKostprijs")
			End If
		End Set
	End Property

	''' <summary>
	''' The setter treats Nothing and "" as equal, so code that reads this path should test for
	''' both, for example with String.IsNullOrEmpty, rather than for only one.
	''' </summary>
	Public Property cfg_BackupPath As String
		Get
			Return GetStringValue("cfg_BackupPath")
		End Get
		Set(ByVal Value As String)
			' VB string <> treats Nothing and an empty string as equal. Changing a Nothing path to
			' "" (or back) is therefore not stored and raises no event. Under Option Compare Text,
			' a change in letter case alone would also be skipped. The path is stored as given,
			' with no check that it exists or is well formed.
			If GetStringValue("cfg_BackupPath") <> Value Then
				' Under the default Option Compare Binary, a change in letter case alone, such as
				' Backup to backup, counts as a change and is written.
				SetStringValue("cfg_BackupPath", Value)
				NotifyPropertyChanged("cfg_BackupPath")
			End If
		End Set
	End Property

	''' <summary>
	''' This flag is independent of cfg_BackupPath. Nothing here requires a path before the flag can
	''' be True.
	''' </summary>
	Public Property cfg_BackupComprimeren As Boolean
		Get
			Return GetBooleanValue("cfg_BackupComprimeren")
		End Get
		Set(ByVal Value As Boolean)
			' The compare uses GetBooleanValue on the same column that the write then sets.
			If GetBooleanValue("cfg_BackupComprimeren") <> Value Then
				SetBooleanValue("cfg_BackupComprimeren", Value)
				NotifyPropertyChanged("cfg_BackupComprimeren")
			End If
		End Set
	End Property

	''' <summary>
	''' cfg_StandaardPathDoc follows the same string rules as cfg_BackupPath: Nothing and "" count
	''' as equal, and the text is not checked as a path.
	''' </summary>
	Public Property cfg_StandaardPathDoc As String
		Get
			Return GetStringValue("cfg_StandaardPathDoc")
		End Get
		Set(ByVal Value As String)
			If GetStringValue("cfg_StandaardPathDoc") <> Value Then
				' The string goes to SetStringValue as passed. Leading or trailing spaces are kept
				' and count toward the difference check.
				SetStringValue("cfg_StandaardPathDoc", Value)
				NotifyPropertyChanged("cfg_StandaardPathDoc")
			End If
		End Set
	End Property

	''' <summary>
	''' cfg_BackupMelding is stored apart from the other backup settings, and setting it checks none
	''' of them.
	''' </summary>
	Public Property cfg_BackupMelding As Boolean
		Get
			Return GetBooleanValue("cfg_BackupMelding")
		End Get
		Set(ByVal Value As Boolean)
			' Only a real flip of the flag reaches SetBooleanValue and the notification.
			If GetBooleanValue("cfg_BackupMelding") <> Value Then
				SetBooleanValue("cfg_BackupMelding", Value)
				NotifyPropertyChanged("cfg_BackupMelding")
			End If
		End Set
	End Property

	''' <summary>
	''' The getter returns the flag from its own column with no dependence on any path setting.
	''' </summary>
	Public Property cfg_ExportBest As Boolean
		Get
			Return GetBooleanValue("cfg_ExportBest")
		End Get
		Set(ByVal Value As Boolean)
			' Reassigning the current value is skipped, so two-way bindings that echo
			' cfg_ExportBest back do not write again.
			If GetBooleanValue("cfg_ExportBest") <> Value Then
				SetBooleanValue("cfg_ExportBest", Value)
				NotifyPropertyChanged("cfg_ExportBest")
			End If
		End Set
	End Property

	''' <summary>
	''' A Short from -32768 to 32767 is accepted. Nothing here limits cfg_BTWPeriode to a set of
	''' known values.
	''' </summary>
	Public Property cfg_BTWPeriode As Short
		Get
			Return GetShortValue("cfg_BTWPeriode")
		End Get
		Set(ByVal Value As Short)
			' The write and notification happen only when the new Short differs, for example 1
			' stored and 3 assigned.
			If GetShortValue("cfg_BTWPeriode") <> Value Then
				SetShortValue("cfg_BTWPeriode", Value)
				NotifyPropertyChanged("cfg_BTWPeriode")
			End If
		End Set
	End Property

	''' <summary>
	''' Each numbering flag from here to cfg_VlgnrLaatsteVrrdCorrPF has its own column. Changing one
	''' raises only its own notification.
	''' </summary>
	Public Property cfg_VlgnrOrdernrPF As Boolean
		Get
			' Each numbering flag is read by its own literal column name. A typo in one literal
			' affects only that property.
			Return GetBooleanValue("cfg_VlgnrOrdernrPF")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_VlgnrOrdernrPF") <> Value Then
				' Writing comes before notifying, so a listener for cfg_VlgnrOrdernrPF that reads
				' the other numbering flags sees this one already updated.
				SetBooleanValue("cfg_VlgnrOrdernrPF", Value)
				NotifyPropertyChanged("cfg_VlgnrOrdernrPF")
			End If
		End Set
	End Property

	Public Property cfg_VlgnrFaktuurnrPF As Boolean
		Get
			' The getter reads the flag fresh from the mapper on every access.
			Return GetBooleanValue("cfg_VlgnrFaktuurnrPF")
		End Get
		Set(ByVal Value As Boolean)
			' Setting cfg_VlgnrFaktuurnrPF does not look at cfg_VlgnrOrdernrPF or any other
			' numbering flag.
			If GetBooleanValue("cfg_VlgnrFaktuurnrPF") <> Value Then
				SetBooleanValue("cfg_VlgnrFaktuurnrPF", Value)
				NotifyPropertyChanged("cfg_VlgnrFaktuurnrPF")
			End If
		End Set
	End Property

	Public Property cfg_VlgnrBestelordernrPF As Boolean
		Get
			' The flag comes from its own column with no default applied in this class.
			Return GetBooleanValue("cfg_VlgnrBestelordernrPF")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_VlgnrBestelordernrPF") <> Value Then
				' The write is skipped when the flag already matches, so no notification goes out
				' for a no-op.
				SetBooleanValue("cfg_VlgnrBestelordernrPF", Value)
				NotifyPropertyChanged("cfg_VlgnrBestelordernrPF")
			End If
		End Set
	End Property

	Public Property cfg_VlgnrJournaalnrPF As Boolean
		Get
			' This getter reads only cfg_VlgnrJournaalnrPF.
			Return GetBooleanValue("cfg_VlgnrJournaalnrPF")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_VlgnrJournaalnrPF") <> Value Then
				' A flip writes the column first and then names cfg_VlgnrJournaalnrPF in the
				' notification.
				SetBooleanValue("cfg_VlgnrJournaalnrPF", Value)
				NotifyPropertyChanged("cfg_VlgnrJournaalnrPF")
			End If
		End Set
	End Property

	Public Property cfg_VlgnrPakbonnrPF As Boolean
		Get
			' The flag is read through GetBooleanValue on each access, with no caching in this
			' class.
			Return GetBooleanValue("cfg_VlgnrPakbonnrPF")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_VlgnrPakbonnrPF") <> Value Then
				SetBooleanValue("cfg_VlgnrPakbonnrPF", Value)
				NotifyPropertyChanged("cfg_VlgnrPakbonnrPF")
			End If
		End Set
	End Property

	Public Property cfg_VlgnrLaatsteNulfaktuurPF As Boolean
		Get
			' Each numbering flag has its own column and its own notification name, including this
			' one.
			Return GetBooleanValue("cfg_VlgnrLaatsteNulfaktuurPF")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_VlgnrLaatsteNulfaktuurPF") <> Value Then
				' The notification carries only cfg_VlgnrLaatsteNulfaktuurPF, even when other
				' flags are changed in the same sequence of assignments.
				SetBooleanValue("cfg_VlgnrLaatsteNulfaktuurPF", Value)
				NotifyPropertyChanged("cfg_VlgnrLaatsteNulfaktuurPF")
			End If
		End Set
	End Property

	Public Property cfg_VlgnrLaatsteStuknrInkoopPF As Boolean
		Get
			' The value is read from its own column and is not derived from any other flag.
			Return GetBooleanValue("cfg_VlgnrLaatsteStuknrInkoopPF")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_VlgnrLaatsteStuknrInkoopPF") <> Value Then
				SetBooleanValue("cfg_VlgnrLaatsteStuknrInkoopPF", Value)
				NotifyPropertyChanged("cfg_VlgnrLaatsteStuknrInkoopPF")
			End If
		End Set
	End Property

	Public Property cfg_VlgnrLaatsteGoedOntvnrPF As Boolean
		Get
			' The getter returns whatever the mapper holds for cfg_VlgnrLaatsteGoedOntvnrPF at
			' that moment.
			Return GetBooleanValue("cfg_VlgnrLaatsteGoedOntvnrPF")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_VlgnrLaatsteGoedOntvnrPF") <> Value Then
				SetBooleanValue("cfg_VlgnrLaatsteGoedOntvnrPF", Value)
				NotifyPropertyChanged("cfg_VlgnrLaatsteGoedOntvnrPF")
			End If
		End Set
	End Property

	Public Property cfg_VlgnrLaatsteVrrdCorrPF As Boolean
		Get
			' This is the last flag covered by the shared numbering comment above. Its pattern is
			' the same.
			Return GetBooleanValue("cfg_VlgnrLaatsteVrrdCorrPF")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_VlgnrLaatsteVrrdCorrPF") <> Value Then
				' Like every setter in this class, the write comes before the notification.
				SetBooleanValue("cfg_VlgnrLaatsteVrrdCorrPF", Value)
				NotifyPropertyChanged("cfg_VlgnrLaatsteVrrdCorrPF")
			End If
		End Set
	End Property

	''' <summary>
	''' The cfg_StoptOp flags are independent columns. Any mix of them, including all off, can be
	''' stored.
	''' </summary>
	Public Property cfg_StoptOpOmschrijving As Boolean
		Get
			' Each StoptOp flag is read from its own column by name.
			Return GetBooleanValue("cfg_StoptOpOmschrijving")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_StoptOpOmschrijving") <> Value Then
				' Turning one StoptOp flag on leaves the others as they are. Several assignments
				' give several notifications, in the order they were made.
				SetBooleanValue("cfg_StoptOpOmschrijving", Value)
				NotifyPropertyChanged("cfg_StoptOpOmschrijving")
			End If
		End Set
	End Property

	Public Property cfg_StoptOpStuksprijs As Boolean
		Get
			' The getter does no lookup of related StoptOp columns.
			Return GetBooleanValue("cfg_StoptOpStuksprijs")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_StoptOpStuksprijs") <> Value Then
				SetBooleanValue("cfg_StoptOpStuksprijs", Value)
				NotifyPropertyChanged("cfg_StoptOpStuksprijs")
			End If
		End Set
	End Property

	Public Property cfg_StoptOpTeLeveren As Boolean
		Get
			' The value is read fresh on each access.
			Return GetBooleanValue("cfg_StoptOpTeLeveren")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_StoptOpTeLeveren") <> Value Then
				SetBooleanValue("cfg_StoptOpTeLeveren", Value)
				NotifyPropertyChanged("cfg_StoptOpTeLeveren")
			End If
		End Set
	End Property

	Public Property cfg_StoptOpKorting As Boolean
		Get
			' The flag is returned from its own column with no change.
			Return GetBooleanValue("cfg_StoptOpKorting")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_StoptOpKorting") <> Value Then
				' The write happens only on a flip, then one notification names
				' cfg_StoptOpKorting.
				SetBooleanValue("cfg_StoptOpKorting", Value)
				NotifyPropertyChanged("cfg_StoptOpKorting")
			End If
		End Set
	End Property

	Public Property cfg_StoptOpAdviesprijs As Boolean
		Get
			' This getter reads only cfg_StoptOpAdviesprijs.
			Return GetBooleanValue("cfg_StoptOpAdviesprijs")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_StoptOpAdviesprijs") <> Value Then
				SetBooleanValue("cfg_StoptOpAdviesprijs", Value)
				NotifyPropertyChanged("cfg_StoptOpAdviesprijs")
			End If
		End Set
	End Property

	Public Property cfg_StoptOpNettoprijs As Boolean
		Get
			' The flag is independent of cfg_StoptOpAdviesprijs and every other StoptOp flag.
			Return GetBooleanValue("cfg_StoptOpNettoprijs")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_StoptOpNettoprijs") <> Value Then
				SetBooleanValue("cfg_StoptOpNettoprijs", Value)
				NotifyPropertyChanged("cfg_StoptOpNettoprijs")
			End If
		End Set
	End Property

	Public Property cfg_StoptOpMonteur As Boolean
		Get
			' cfg_StoptOpMonteur is the last StoptOp flag here and follows the same rules.
			Return GetBooleanValue("cfg_StoptOpMonteur")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_StoptOpMonteur") <> Value Then
				SetBooleanValue("cfg_StoptOpMonteur", Value)
				NotifyPropertyChanged("cfg_StoptOpMonteur")
			End If
		End Set
	End Property

	Public Property cfg_BackordersMogelijk As Boolean
		Get
			' cfg_BackordersMogelijk has no link in this class to any of the stock flags that
			' follow.
			Return GetBooleanValue("cfg_BackordersMogelijk")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_BackordersMogelijk") <> Value Then
				SetBooleanValue("cfg_BackordersMogelijk", Value)
				NotifyPropertyChanged("cfg_BackordersMogelijk")
			End If
		End Set
	End Property

	Public Property cfg_MeldingBijVoorraadNegatief As Boolean
		Get
			' The flag is read on its own. Its relation to cfg_VoorraadMagNegatief is not checked
			' here.
			Return GetBooleanValue("cfg_MeldingBijVoorraadNegatief")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_MeldingBijVoorraadNegatief") <> Value Then
				SetBooleanValue("cfg_MeldingBijVoorraadNegatief", Value)
				NotifyPropertyChanged("cfg_MeldingBijVoorraadNegatief")
			End If
		End Set
	End Property

	''' <summary>
	''' This flag, cfg_MeldingBijVoorraadNegatief and cfg_NegatieveVrrdBijInkoopNegeren are separate
	''' columns. Setting one never changes or checks the others, so every combination can be saved.
	''' </summary>
	Public Property cfg_VoorraadMagNegatief As Boolean
		Get
			Return GetBooleanValue("cfg_VoorraadMagNegatief")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_VoorraadMagNegatief") <> Value Then
				SetBooleanValue("cfg_VoorraadMagNegatief", Value)
				NotifyPropertyChanged("cfg_VoorraadMagNegatief")
			End If
		End Set
	End Property

	Public Property cfg_NegatieveVrrdBijInkoopNegeren As Boolean
		Get
			' This getter reads only its own column.
			Return GetBooleanValue("cfg_NegatieveVrrdBijInkoopNegeren")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_NegatieveVrrdBijInkoopNegeren") <> Value Then
				' A flip writes the flag and then gives one notification with this property's
				' name.
				SetBooleanValue("cfg_NegatieveVrrdBijInkoopNegeren", Value)
				NotifyPropertyChanged("cfg_NegatieveVrrdBijInkoopNegeren")
			End If
		End Set
	End Property

	Public Property cfg_CheckBetTermijn As Boolean
		Get
			' The flag is read independently of the day-count settings such as
			' cfg_KlantKrediettermijn.
			Return GetBooleanValue("cfg_CheckBetTermijn")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_CheckBetTermijn") <> Value Then
				SetBooleanValue("cfg_CheckBetTermijn", Value)
				NotifyPropertyChanged("cfg_CheckBetTermijn")
			End If
		End Set
	End Property

	Public Property cfg_LijstExportPath As String
		Get
			' The export path is read as the mapper holds it, with no trimming or normalising
			' here.
			Return GetStringValue("cfg_LijstExportPath")
		End Get
		Set(ByVal Value As String)
			If GetStringValue("cfg_LijstExportPath") <> Value Then
				' String rules match cfg_BackupPath. Changing between Nothing and "" is not
				' written.
				SetStringValue("cfg_LijstExportPath", Value)
				NotifyPropertyChanged("cfg_LijstExportPath")
			End If
		End Set
	End Property

	Public Property cfg_ClieopPath As String
		Get
			' The path is returned as stored, and nothing here checks it against
			' cfg_ClieopTestmodus.
			Return GetStringValue("cfg_ClieopPath")
		End Get
		Set(ByVal Value As String)
			If GetStringValue("cfg_ClieopPath") <> Value Then
				SetStringValue("cfg_ClieopPath", Value)
				NotifyPropertyChanged("cfg_ClieopPath")
			End If
		End Set
	End Property

	Public Property cfg_ClieopTestmodus As Boolean
		Get
			' cfg_ClieopTestmodus is stored on its own and is not read by the cfg_ClieopPath
			' setter.
			Return GetBooleanValue("cfg_ClieopTestmodus")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_ClieopTestmodus") <> Value Then
				SetBooleanValue("cfg_ClieopTestmodus", Value)
				NotifyPropertyChanged("cfg_ClieopTestmodus")
			End If
		End Set
	End Property

	Public Property cfg_AdministratiekostenMinOrderBedrag As Decimal
		Get
			' The amount is a Decimal with no lower bound in this class. Zero and negative amounts
			' are kept.
			Return GetDecimalValue("cfg_AdministratiekostenMinOrderBedrag")
		End Get
		Set(ByVal Value As Decimal)
			If GetDecimalValue("cfg_AdministratiekostenMinOrderBedrag") <> Value Then
				' With 25.00 stored, assigning 25 is equal by value and skipped. Assigning 30 is
				' written and notified.
				SetDecimalValue("cfg_AdministratiekostenMinOrderBedrag", Value)
				NotifyPropertyChanged("cfg_AdministratiekostenMinOrderBedrag")
			End If
		End Set
	End Property

	''' <summary>
	''' The article number is stored as given, with no lookup, so a number with no matching article
	''' is kept. The same holds for cfg_OrderkostenIntArtnr.
	''' </summary>
	Public Property cfg_AdministratiekostenIntArtnr As Integer
		Get
			' The Integer is returned without any lookup of a matching article.
			Return GetIntegerValue("cfg_AdministratiekostenIntArtnr")
		End Get
		Set(ByVal Value As Integer)
			If GetIntegerValue("cfg_AdministratiekostenIntArtnr") <> Value Then
				SetIntegerValue("cfg_AdministratiekostenIntArtnr", Value)
				NotifyPropertyChanged("cfg_AdministratiekostenIntArtnr")
			End If
		End Set
	End Property

	Public Property cfg_OrderkostenMinOrderBedrag As Decimal
		Get
			' Like the other minimum amounts, this Decimal is stored with no range check.
			Return GetDecimalValue("cfg_OrderkostenMinOrderBedrag")
		End Get
		Set(ByVal Value As Decimal)
			If GetDecimalValue("cfg_OrderkostenMinOrderBedrag") <> Value Then
				SetDecimalValue("cfg_OrderkostenMinOrderBedrag", Value)
				NotifyPropertyChanged("cfg_OrderkostenMinOrderBedrag")
			End If
		End Set
	End Property

	Public Property cfg_OrderkostenIntArtnr As Integer
		Get
			' The value is read as stored, with no check against cfg_AdministratiekostenIntArtnr.
			Return GetIntegerValue("cfg_OrderkostenIntArtnr")
		End Get
		Set(ByVal Value As Integer)
			If GetIntegerValue("cfg_OrderkostenIntArtnr") <> Value Then
				SetIntegerValue("cfg_OrderkostenIntArtnr", Value)
				NotifyPropertyChanged("cfg_OrderkostenIntArtnr")
			End If
		End Set
	End Property

	Public Property cfg_IncassoLimietPerDebiteur As Decimal
		Get
			' The limit is any Decimal. Zero and negatives pass the setter unchanged.
			Return GetDecimalValue("cfg_IncassoLimietPerDebiteur")
		End Get
		Set(ByVal Value As Decimal)
			' Only a change in value counts, so 1000 and 1000.00 are the same and give no write.
			If GetDecimalValue("cfg_IncassoLimietPerDebiteur") <> Value Then
				SetDecimalValue("cfg_IncassoLimietPerDebiteur", Value)
				NotifyPropertyChanged("cfg_IncassoLimietPerDebiteur")
			End If
		End Set
	End Property

	Public Property cfg_VoorlopigeBoekingenToestaan As Boolean
		Get
			' The flag is read from its own column with no dependence on other settings.
			Return GetBooleanValue("cfg_VoorlopigeBoekingenToestaan")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_VoorlopigeBoekingenToestaan") <> Value Then
				SetBooleanValue("cfg_VoorlopigeBoekingenToestaan", Value)
				NotifyPropertyChanged("cfg_VoorlopigeBoekingenToestaan")
			End If
		End Set
	End Property

	Public Property cfg_KlantnrEigenVoorraad As Integer
		Get
			' The Integer is stored as given and not looked up elsewhere in this class.
			Return GetIntegerValue("cfg_KlantnrEigenVoorraad")
		End Get
		Set(ByVal Value As Integer)
			If GetIntegerValue("cfg_KlantnrEigenVoorraad") <> Value Then
				SetIntegerValue("cfg_KlantnrEigenVoorraad", Value)
				NotifyPropertyChanged("cfg_KlantnrEigenVoorraad")
			End If
		End Set
	End Property

	Public Property cfg_ArtikelgroepArbeid As Integer
		Get
			' The group number is an Integer read from its own column, not checked against
			' cfg_ArtikelgroepStandaard.
			Return GetIntegerValue("cfg_ArtikelgroepArbeid")
		End Get
		Set(ByVal Value As Integer)
			If GetIntegerValue("cfg_ArtikelgroepArbeid") <> Value Then
				SetIntegerValue("cfg_ArtikelgroepArbeid", Value)
				NotifyPropertyChanged("cfg_ArtikelgroepArbeid")
			End If
		End Set
	End Property

	Public Property cfg_ArtikelgroepStandaard As Integer
		Get
			' The two group settings may hold the same number. Nothing here keeps them apart.
			Return GetIntegerValue("cfg_ArtikelgroepStandaard")
		End Get
		Set(ByVal Value As Integer)
			If GetIntegerValue("cfg_ArtikelgroepStandaard") <> Value Then
				SetIntegerValue("cfg_ArtikelgroepStandaard", Value)
				NotifyPropertyChanged("cfg_ArtikelgroepStandaard")
			End If
		End Set
	End Property

	''' <summary>
	''' The layout numbers are Shorts and are not checked against existing layouts here. Zero and
	''' negative values are accepted.
	''' </summary>
	Public Property cfg_DefaultLayoutVerkMarge As Short
		Get
			' Each layout Short is read by its own column name.
			Return GetShortValue("cfg_DefaultLayoutVerkMarge")
		End Get
		Set(ByVal Value As Short)
			If GetShortValue("cfg_DefaultLayoutVerkMarge") <> Value Then
				SetShortValue("cfg_DefaultLayoutVerkMarge", Value)
				NotifyPropertyChanged("cfg_DefaultLayoutVerkMarge")
			End If
		End Set
	End Property

	Public Property cfg_DefaultLayoutInkMarge As Short
		Get
			' The value is returned as stored, including zero or negatives.
			Return GetShortValue("cfg_DefaultLayoutInkMarge")
		End Get
		Set(ByVal Value As Short)
			If GetShortValue("cfg_DefaultLayoutInkMarge") <> Value Then
				SetShortValue("cfg_DefaultLayoutInkMarge", Value)
				NotifyPropertyChanged("cfg_DefaultLayoutInkMarge")
			End If
		End Set
	End Property

	Public Property cfg_DefaultLayoutVerkBtw As Short
		Get
			' The getter reads only cfg_DefaultLayoutVerkBtw.
			Return GetShortValue("cfg_DefaultLayoutVerkBtw")
		End Get
		Set(ByVal Value As Short)
			If GetShortValue("cfg_DefaultLayoutVerkBtw") <> Value Then
				SetShortValue("cfg_DefaultLayoutVerkBtw", Value)
				NotifyPropertyChanged("cfg_DefaultLayoutVerkBtw")
			End If
		End Set
	End Property

	Public Property cfg_DefaultLayoutInkBtw As Short
		Get
			' This Short is independent of the other DefaultLayout settings.
			Return GetShortValue("cfg_DefaultLayoutInkBtw")
		End Get
		Set(ByVal Value As Short)
			If GetShortValue("cfg_DefaultLayoutInkBtw") <> Value Then
				SetShortValue("cfg_DefaultLayoutInkBtw", Value)
				NotifyPropertyChanged("cfg_DefaultLayoutInkBtw")
			End If
		End Set
	End Property

	Public Property cfg_DefaultLayoutAutoOrder As Short
		Get
			' The value comes from its own column with no default applied here.
			Return GetShortValue("cfg_DefaultLayoutAutoOrder")
		End Get
		Set(ByVal Value As Short)
			If GetShortValue("cfg_DefaultLayoutAutoOrder") <> Value Then
				SetShortValue("cfg_DefaultLayoutAutoOrder", Value)
				NotifyPropertyChanged("cfg_DefaultLayoutAutoOrder")
			End If
		End Set
	End Property

	Public Property cfg_DefaultLayoutAutoFaktuur As Short
		Get
			' Each DefaultLayout setter writes and notifies only its own column.
			Return GetShortValue("cfg_DefaultLayoutAutoFaktuur")
		End Get
		Set(ByVal Value As Short)
			If GetShortValue("cfg_DefaultLayoutAutoFaktuur") <> Value Then
				SetShortValue("cfg_DefaultLayoutAutoFaktuur", Value)
				NotifyPropertyChanged("cfg_DefaultLayoutAutoFaktuur")
			End If
		End Set
	End Property

	Public Property cfg_DefaultLayoutAutobijlage As Short
		Get
			' The getter returns the stored Short unchanged.
			Return GetShortValue("cfg_DefaultLayoutAutobijlage")
		End Get
		Set(ByVal Value As Short)
			If GetShortValue("cfg_DefaultLayoutAutobijlage") <> Value Then
				SetShortValue("cfg_DefaultLayoutAutobijlage", Value)
				NotifyPropertyChanged("cfg_DefaultLayoutAutobijlage")
			End If
		End Set
	End Property

	Public Property cfg_WerkorderAutomatischZoeken As Boolean
		Get
			' The flag is read from its own column on each access.
			Return GetBooleanValue("cfg_WerkorderAutomatischZoeken")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_WerkorderAutomatischZoeken") <> Value Then
				SetBooleanValue("cfg_WerkorderAutomatischZoeken", Value)
				NotifyPropertyChanged("cfg_WerkorderAutomatischZoeken")
			End If
		End Set
	End Property

	Public Property cfg_BandenProfieldiepteWettelijk As Decimal
		Get
			' The depth is a Decimal with no range check. Any value is stored.
			Return GetDecimalValue("cfg_BandenProfieldiepteWettelijk")
		End Get
		Set(ByVal Value As Decimal)
			If GetDecimalValue("cfg_BandenProfieldiepteWettelijk") <> Value Then
				SetDecimalValue("cfg_BandenProfieldiepteWettelijk", Value)
				NotifyPropertyChanged("cfg_BandenProfieldiepteWettelijk")
			End If
		End Set
	End Property

	''' <summary>
	''' This value is not compared with cfg_BandenProfieldiepteWettelijk. A value below the legal
	''' depth is stored like any other.
	''' </summary>
	Public Property cfg_BandenProfieldiepteGehanteerd As Decimal
		Get
			' The getter reads only its own column and does no comparison with the other depth.
			Return GetDecimalValue("cfg_BandenProfieldiepteGehanteerd")
		End Get
		Set(ByVal Value As Decimal)
			If GetDecimalValue("cfg_BandenProfieldiepteGehanteerd") <> Value Then
				SetDecimalValue("cfg_BandenProfieldiepteGehanteerd", Value)
				NotifyPropertyChanged("cfg_BandenProfieldiepteGehanteerd")
			End If
		End Set
	End Property

	Public Property cfg_DefaultLayoutBandenOpslag As Short
		Get
			' The layout number is a Short read on its own.
			Return GetShortValue("cfg_DefaultLayoutBandenOpslag")
		End Get
		Set(ByVal Value As Short)
			If GetShortValue("cfg_DefaultLayoutBandenOpslag") <> Value Then
				SetShortValue("cfg_DefaultLayoutBandenOpslag", Value)
				NotifyPropertyChanged("cfg_DefaultLayoutBandenOpslag")
			End If
		End Set
	End Property

	Public Property cfg_DefLayBandenOpslagOvereenkomst As Short
		Get
			' This Short is independent of cfg_DefaultLayoutBandenOpslag, and both can hold the
			' same number.
			Return GetShortValue("cfg_DefLayBandenOpslagOvereenkomst")
		End Get
		Set(ByVal Value As Short)
			If GetShortValue("cfg_DefLayBandenOpslagOvereenkomst") <> Value Then
				SetShortValue("cfg_DefLayBandenOpslagOvereenkomst", Value)
				NotifyPropertyChanged("cfg_DefLayBandenOpslagOvereenkomst")
			End If
		End Set
	End Property

	Public Property cfg_BackupTemp As String
		Get
			' The temporary path follows the same string rules as cfg_BackupPath.
			Return GetStringValue("cfg_BackupTemp")
		End Get
		Set(ByVal Value As String)
			If GetStringValue("cfg_BackupTemp") <> Value Then
				' A case-only change is written under Option Compare Binary, and Nothing versus ""
				' is not.
				SetStringValue("cfg_BackupTemp", Value)
				NotifyPropertyChanged("cfg_BackupTemp")
			End If
		End Set
	End Property

	Public Property cfg_WebshopDirectBestellen As Boolean
		Get
			' The flag is read independently of cfg_WebshopDirectBestellenMaakOrder.
			Return GetBooleanValue("cfg_WebshopDirectBestellen")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_WebshopDirectBestellen") <> Value Then
				SetBooleanValue("cfg_WebshopDirectBestellen", Value)
				NotifyPropertyChanged("cfg_WebshopDirectBestellen")
			End If
		End Set
	End Property

	''' <summary>
	''' This flag is stored whether cfg_WebshopDirectBestellen is on or off. The two are not tied
	''' together in this class.
	''' </summary>
	Public Property cfg_WebshopDirectBestellenMaakOrder As Boolean
		Get
			Return GetBooleanValue("cfg_WebshopDirectBestellenMaakOrder")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_WebshopDirectBestellenMaakOrder") <> Value Then
				SetBooleanValue("cfg_WebshopDirectBestellenMaakOrder", Value)
				NotifyPropertyChanged("cfg_WebshopDirectBestellenMaakOrder")
			End If
		End Set
	End Property

	Public Property cfg_WerkorderSmoothScrolling As Boolean
		Get
			' Each Werkorder flag has its own column and its own notification name.
			Return GetBooleanValue("cfg_WerkorderSmoothScrolling")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_WerkorderSmoothScrolling") <> Value Then
				SetBooleanValue("cfg_WerkorderSmoothScrolling", Value)
				NotifyPropertyChanged("cfg_WerkorderSmoothScrolling")
			End If
		End Set
	End Property

	Public Property cfg_WerkorderAutomatischKopInklappen As Boolean
		Get
			' The getter reads only cfg_WerkorderAutomatischKopInklappen.
			Return GetBooleanValue("cfg_WerkorderAutomatischKopInklappen")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_WerkorderAutomatischKopInklappen") <> Value Then
				SetBooleanValue("cfg_WerkorderAutomatischKopInklappen", Value)
				NotifyPropertyChanged("cfg_WerkorderAutomatischKopInklappen")
			End If
		End Set
	End Property

	Public Property cfg_WerkorderToonVoorraad As Boolean
		Get
			' The flag is read fresh from the mapper on each access.
			Return GetBooleanValue("cfg_WerkorderToonVoorraad")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_WerkorderToonVoorraad") <> Value Then
				SetBooleanValue("cfg_WerkorderToonVoorraad", Value)
				NotifyPropertyChanged("cfg_WerkorderToonVoorraad")
			End If
		End Set
	End Property

	Public Property cfg_AltijdKopieFactuurPrinten As Boolean
		Get
			' The value comes from its own column with no other setting involved.
			Return GetBooleanValue("cfg_AltijdKopieFactuurPrinten")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_AltijdKopieFactuurPrinten") <> Value Then
				SetBooleanValue("cfg_AltijdKopieFactuurPrinten", Value)
				NotifyPropertyChanged("cfg_AltijdKopieFactuurPrinten")
			End If
		End Set
	End Property

	Public Property cfg_JarenAutohistorie As Short
		Get
			' The year count is a Short. Zero and negatives pass through unchanged.
			Return GetShortValue("cfg_JarenAutohistorie")
		End Get
		Set(ByVal Value As Short)
			If GetShortValue("cfg_JarenAutohistorie") <> Value Then
				SetShortValue("cfg_JarenAutohistorie", Value)
				NotifyPropertyChanged("cfg_JarenAutohistorie")
			End If
		End Set
	End Property

	Public Property cfg_PlanningOpmerkingNaarWerkorder As Boolean
		Get
			' The flag is read on its own each time.
			Return GetBooleanValue("cfg_PlanningOpmerkingNaarWerkorder")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_PlanningOpmerkingNaarWerkorder") <> Value Then
				SetBooleanValue("cfg_PlanningOpmerkingNaarWerkorder", Value)
				NotifyPropertyChanged("cfg_PlanningOpmerkingNaarWerkorder")
			End If
		End Set
	End Property

	Public Property cfg_AltijdPDFOpslaanSelecteren As Boolean
		Get
			' The getter returns the stored flag as is.
			Return GetBooleanValue("cfg_AltijdPDFOpslaanSelecteren")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_AltijdPDFOpslaanSelecteren") <> Value Then
				SetBooleanValue("cfg_AltijdPDFOpslaanSelecteren", Value)
				NotifyPropertyChanged("cfg_AltijdPDFOpslaanSelecteren")
			End If
		End Set
	End Property

	Public Property cfg_ZoekschermAlleenActief As Boolean
		Get
			' The flag is independent of cfg_ZoekschermSchalen and cfg_ZoekschermTekstMarkeren.
			Return GetBooleanValue("cfg_ZoekschermAlleenActief")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_ZoekschermAlleenActief") <> Value Then
				SetBooleanValue("cfg_ZoekschermAlleenActief", Value)
				NotifyPropertyChanged("cfg_ZoekschermAlleenActief")
			End If
		End Set
	End Property

	Public Property cfg_MeldingKredietlimiet As Boolean
		Get
			' cfg_MeldingKredietlimiet is not tied to any of the credit amounts or day counts in
			' this class.
			Return GetBooleanValue("cfg_MeldingKredietlimiet")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_MeldingKredietlimiet") <> Value Then
				SetBooleanValue("cfg_MeldingKredietlimiet", Value)
				NotifyPropertyChanged("cfg_MeldingKredietlimiet")
			End If
		End Set
	End Property

	Public Property cfg_EmailProformaNaarAlgemeen As Boolean
		Get
			' The flag is read from its own column only.
			Return GetBooleanValue("cfg_EmailProformaNaarAlgemeen")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_EmailProformaNaarAlgemeen") <> Value Then
				SetBooleanValue("cfg_EmailProformaNaarAlgemeen", Value)
				NotifyPropertyChanged("cfg_EmailProformaNaarAlgemeen")
			End If
		End Set
	End Property

	Public Property cfg_ChromiumGebruiken As Boolean
		Get
			' The value is read directly, and changing it runs no other code in this class besides
			' the notification.
			Return GetBooleanValue("cfg_ChromiumGebruiken")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_ChromiumGebruiken") <> Value Then
				SetBooleanValue("cfg_ChromiumGebruiken", Value)
				NotifyPropertyChanged("cfg_ChromiumGebruiken")
			End If
		End Set
	End Property

	''' <summary>
	''' Any Short is accepted, including zero and negative values.
	''' </summary>
	Public Property cfg_MaxDpiAfbeelding As Short
		Get
			Return GetShortValue("cfg_MaxDpiAfbeelding")
		End Get
		Set(ByVal Value As Short)
			' With 300 stored, assigning 300 is skipped. Assigning 0 is written, since no minimum
			' is enforced.
			If GetShortValue("cfg_MaxDpiAfbeelding") <> Value Then
				SetShortValue("cfg_MaxDpiAfbeelding", Value)
				NotifyPropertyChanged("cfg_MaxDpiAfbeelding")
			End If
		End Set
	End Property

	Public Property cfg_ZoekschermSchalen As Boolean
		Get
			' The getter reads only its own column.
			Return GetBooleanValue("cfg_ZoekschermSchalen")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_ZoekschermSchalen") <> Value Then
				SetBooleanValue("cfg_ZoekschermSchalen", Value)
				NotifyPropertyChanged("cfg_ZoekschermSchalen")
			End If
		End Set
	End Property

	Public Property cfg_ZoekschermTekstMarkeren As Boolean
		Get
			' The flag is returned as the mapper holds it.
			Return GetBooleanValue("cfg_ZoekschermTekstMarkeren")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_ZoekschermTekstMarkeren") <> Value Then
				SetBooleanValue("cfg_ZoekschermTekstMarkeren", Value)
				NotifyPropertyChanged("cfg_ZoekschermTekstMarkeren")
			End If
		End Set
	End Property

	Public Property cfg_TelefoonnrSnelkoppeling As Boolean
		Get
			' The value is read from its own column with no dependence on other flags.
			Return GetBooleanValue("cfg_TelefoonnrSnelkoppeling")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_TelefoonnrSnelkoppeling") <> Value Then
				SetBooleanValue("cfg_TelefoonnrSnelkoppeling", Value)
				NotifyPropertyChanged("cfg_TelefoonnrSnelkoppeling")
			End If
		End Set
	End Property

	''' <summary>
	''' Any Decimal is stored. Values below 0 or above 100 are kept unchanged.
	''' </summary>
	Public Property cfg_BrutoFactuurbedragPct As Decimal
		Get
			' The getter returns the Decimal unrounded.
			Return GetDecimalValue("cfg_BrutoFactuurbedragPct")
		End Get
		Set(ByVal Value As Decimal)
			If GetDecimalValue("cfg_BrutoFactuurbedragPct") <> Value Then
				SetDecimalValue("cfg_BrutoFactuurbedragPct", Value)
				NotifyPropertyChanged("cfg_BrutoFactuurbedragPct")
			End If
		End Set
	End Property

	Public Property cfg_DocumentbeheerLosVenster As Boolean
		Get
			' This is the last setting flag before the timestamps and follows the same pattern.
			Return GetBooleanValue("cfg_DocumentbeheerLosVenster")
		End Get
		Set(ByVal Value As Boolean)
			If GetBooleanValue("cfg_DocumentbeheerLosVenster") <> Value Then
				SetBooleanValue("cfg_DocumentbeheerLosVenster", Value)
				NotifyPropertyChanged("cfg_DocumentbeheerLosVenster")
			End If
		End Set
	End Property

	Public Property TmsUpdate As Date
		Get
			' No setter in this class touches TmsUpdate. Changing any cfg_ property leaves this
			' timestamp as it is unless a caller assigns it.
			Return GetDateTimeValue("TmsUpdate")
		End Get
		Set(ByVal Value As Date)
			' Date <> compares ticks only and ignores DateTimeKind. The same ticks marked Utc
			' instead of Local count as unchanged and are not written.
			If GetDateTimeValue("TmsUpdate") <> Value Then
				' Values one tick apart, 100 nanoseconds, already count as different and are
				' written.
				SetDateTimeValue("TmsUpdate", Value)
				NotifyPropertyChanged("TmsUpdate")
			End If
		End Set
	End Property

	''' <summary>
	''' TmsCreate is not compared with TmsUpdate here, so any pair of dates can be stored, in either
	''' order.
	''' </summary>
	Public Property TmsCreate As Date
		Get
			Return GetDateTimeValue("TmsCreate")
		End Get
		Set(ByVal Value As Date)
			If GetDateTimeValue("TmsCreate") <> Value Then
				SetDateTimeValue("TmsCreate", Value)
				NotifyPropertyChanged("TmsCreate")
			End If
		End Set
	End Property

	Public Property Uid As Short
		Get
			' The Short is returned as stored. No uniqueness or range check is made in this class.
			Return GetShortValue("Uid")
		End Get
		Set(ByVal Value As Short)
			' Like the other Short setters, this one writes only on a real difference and then
			' names Uid in the notification.
			If GetShortValue("Uid") <> Value Then
				SetShortValue("Uid", Value)
				NotifyPropertyChanged("Uid")
			End If
		End Set
	End Property

#End Region

#Region "Public - Constructor"

	''' <summary>
	''' This overload passes no DataRow from this class. Any state the mapper then has comes from
	''' the parameterless constructor of ExtDataRowMapper.
	''' </summary>
	Public Sub New()
		' Nothing to do
	End Sub

	''' <summary>
	''' GetAVastGeg uses this overload to wrap the row it read. The row is handed to the base as is.
	''' </summary>
	Public Sub New(ByVal dr As DataRow)
		' VB requires MyBase.New to be the first statement of a constructor. The row goes to the
		' base constructor as is, and this class keeps no reference of its own.
		MyBase.New(dr)
	End Sub

#End Region

End Class

End Namespace
