' Exposes one BPMtabel record as typed properties over column values read and written through the
' ExtDataRowMapper base, and forms the row half of the partial class whose other half loads these
' rows. Each setter reads the current column value first, and writes and raises
' NotifyPropertyChanged only when the new value differs.
Option Explicit On
Imports Prinevia.Common
Imports Prinevia.QuickORM
Imports System
Imports System.Data

''' <summary>
''' DboBPMtabelRow Row Object.
''' </summary>
<Serializable()>
Partial Public Class DboBPMtabelRow : Inherits ExtDataRowMapper(Of DboBPMtabelRow)

#Region "lt2coll: bpmn_ouderdom_tot_maanden BELONG TO pk1coll: bpmn_ouderdom_vanaf_maanden"

	Public Property bpmn_ouderdom_tot_maanden As Int32
		Get
			Return GetIntegerValue("bpmn_ouderdom_tot_maanden")
		End Get
		Set(value As Int32)
			' Skipping equal values keeps listeners quiet on no-op assignments: setting
			' bpmn_ouderdom_tot_maanden to the value it already holds neither writes nor notifies.
			If GetIntegerValue("bpmn_ouderdom_tot_maanden") <> value Then
				SetIntegerValue("bpmn_ouderdom_tot_maanden", value)
				NotifyPropertyChanged("bpmn_ouderdom_tot_maanden")
			End If

		End Set
	End Property


	#End Region


#Region "mandatory columns: bpmn_ouderdom_vanaf_maanden,bpmn_bpm_afschrijving,bpmn_maand_afschrijving"

	Public Property bpmn_ouderdom_vanaf_maanden As Int32
		Get
			Return GetIntegerValue("bpmn_ouderdom_vanaf_maanden")
		End Get
		Set(value As Int32)
			If GetIntegerValue("bpmn_ouderdom_vanaf_maanden") <> value Then
				SetIntegerValue("bpmn_ouderdom_vanaf_maanden", value)
				NotifyPropertyChanged("bpmn_ouderdom_vanaf_maanden")
			End If

		End Set
	End Property

	Public Property bpmn_bpm_afschrijving As Decimal
		Get
			Return GetDecimalValue("bpmn_bpm_afschrijving")
		End Get
		Set(value As Decimal)
			' Decimal equality is numeric, so assigning 0.50 where 0.5 is stored counts as no
			' change, and the stored scale stays as it was.
			If GetDecimalValue("bpmn_bpm_afschrijving") <> value Then
				SetDecimalValue("bpmn_bpm_afschrijving", value)
				NotifyPropertyChanged("bpmn_bpm_afschrijving")
			End If

		End Set
	End Property

	Public Property bpmn_maand_afschrijving As Decimal
		Get
			Return GetDecimalValue("bpmn_maand_afschrijving")
		End Get
		Set(value As Decimal)
			If GetDecimalValue("bpmn_maand_afschrijving") <> value Then
				SetDecimalValue("bpmn_maand_afschrijving", value)
				NotifyPropertyChanged("bpmn_maand_afschrijving")
			End If

		End Set
	End Property


#end Region

#Region "ormAuditfields"

	''' <summary>
	''' bigint,NotNULL
	''' </summary>
	Public Property Uid As Int32
		Get
			Return GetIntegerValue("Uid")
		End Get
		Set(value As Int32)
			' Unlike the GoedOntDetail row, these setters have no OverwriteMode branch, so
			' re-assigning an unchanged Uid or timestamp never rewrites it or notifies.
			If GetIntegerValue("Uid") <> value Then
				SetIntegerValue("Uid", value)
				NotifyPropertyChanged("Uid")
			End If
		End Set
	End Property

	''' <summary>
	''' datetime,NotNULL,[OnOverwrite({})]
	''' </summary>
	Public Property TmsUpdate As DateTime
		Get
			Return GetDateTimeValue("TmsUpdate")
		End Get
		Set(value As DateTime)
			' DateTime comparison ignores Kind, so a value with the same ticks but a different
			' Kind is treated as unchanged and is not written.
			If GetDateTimeValue("TmsUpdate") <> value Then
				SetDateTimeValue("TmsUpdate", value)
				NotifyPropertyChanged("TmsUpdate")
			End If
		End Set
	End Property

	''' <summary>
	''' datetime,NotNULL,[OnOverwrite({})]
	''' </summary>
	Public Property TmsCreate As DateTime
		Get
			Return GetDateTimeValue("TmsCreate")
		End Get
		Set(value As DateTime)
			If GetDateTimeValue("TmsCreate") <> value Then
				SetDateTimeValue("TmsCreate", value)
				NotifyPropertyChanged("TmsCreate")
			End If
		End Set
	End Property

#End Region

	Public Sub New()

	End Sub

	''' <summary>
	''' GetBPMtabel and GetBPMRow build their rows through this constructor, handing each DataRow
	''' from the query result to the base mapper.
	''' </summary>
	Public Sub New(ByVal dr As DataRow)

		MyBase.New(dr)

	End Sub

End Class
