' Wraps a printer-configuration data row in typed properties, each reading and writing a named
' column through the ExtDataRowMapper base. The row holds a host name, a layout group, main and
' copy printer names, their stored settings blobs and a settings version. GetPrinterSettingsOud
' turns such a blob back into a PrinterSettings object with BinaryFormatter. The nested
' PrinterSettingsBinder limits which types that deserialization may resolve.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports Prinevia.QuickORM

<Serializable()> _
Public Class DboPrinterConfiguratie
	Inherits ExtDataRowMapper(Of DboPrinterConfiguratie)

#Region "Public Properties"

	Public Property pc_ID As Integer
		Get
			Return GetIntegerValue("pc_ID")
		End Get
		Set(value As Integer)
			' The column is written and notified only on a real change. OverwriteMode forces both,
			' so setting 5 over a stored 5 still writes and notifies.
			If GetIntegerValue("pc_ID") <> value Or OverwriteMode Then
				SetIntegerValue("pc_ID", value)
				NotifyPropertyChanged("pc_ID")
			End If
		End Set
	End Property

	Public Property pc_Hostname As String
		Get
			Return GetStringValue("pc_Hostname")
		End Get
		Set(value As String)
			' String.Equals treats Nothing and an empty string as different, so switching between
			' them counts as a change and raises notification.
			If Not String.Equals(GetStringValue("pc_Hostname"), value) Or OverwriteMode Then
				SetStringValue("pc_Hostname", value)
				NotifyPropertyChanged("pc_Hostname")
			End If
		End Set
	End Property

	Public Property pc_LayoutGroep As Integer?
		Get
			Return GetNIntegerValue("pc_LayoutGroep")
		End Get
		Set(value As Integer?)
			' There is no equality guard here: every assignment writes the column and notifies,
			' even the same value or Nothing.
			SetNIntegerValue("pc_LayoutGroep", value)
			NotifyPropertyChanged("pc_LayoutGroep")
		End Set
	End Property


	Public Property pc_PrinterNaam As String
		Get
			Return GetStringValue("pc_PrinterNaam")
		End Get
		Set(value As String)
			If Not String.Equals(GetStringValue("pc_PrinterNaam"), value) Or OverwriteMode Then
				SetStringValue("pc_PrinterNaam", value)
				NotifyPropertyChanged("pc_PrinterNaam")
			End If
		End Set
	End Property


	Public Property pc_PrinterSettings As Byte()
		Get
			Return GetByteArrayValue("pc_PrinterSettings")
		End Get
		Set(value As Byte())
			' This setter always writes and notifies, even when the new array holds the same bytes
			' as the stored one.
			SetByteArrayValue("pc_PrinterSettings", value)
			NotifyPropertyChanged("pc_PrinterSettings")
		End Set
	End Property


	Public Property pc_PrinterNaamKopie As String
		Get
			Return GetStringValue("pc_PrinterNaamKopie")
		End Get
		Set(value As String)
			If Not String.Equals(GetStringValue("pc_PrinterNaamKopie"), value) Or OverwriteMode Then
				SetStringValue("pc_PrinterNaamKopie", value)
				NotifyPropertyChanged("pc_PrinterNaamKopie")
			End If
		End Set
	End Property


	Public Property pc_PrinterSettingsKopie As Byte()
		Get
			Return GetByteArrayValue("pc_PrinterSettingsKopie")
		End Get
		Set(value As Byte())
			SetByteArrayValue("pc_PrinterSettingsKopie", value)
			NotifyPropertyChanged("pc_PrinterSettingsKopie")
		End Set
	End Property

	Public Property pc_PrinterSettingsVersion As Integer
		Get
			Return GetIntegerValue("pc_PrinterSettingsVersion")
		End Get
		Set(value As Integer)
			If GetIntegerValue("pc_PrinterSettingsVersion") <> value Or OverwriteMode Then
				SetIntegerValue("pc_PrinterSettingsVersion", value)
				NotifyPropertyChanged("pc_PrinterSettingsVersion")
			End If
		End Set
	End Property

#End Region

#Region "Constructors"
	Public Sub New()
	End Sub
	Public Sub New(dr As DataRow)
		MyBase.New(dr)
	End Sub
#End Region

#Region "Public Functions"


	''' <summary>
	''' Returns Nothing for a Nothing blob. Otherwise it deserializes the whole array as one object
	''' graph. If the root is not a PrinterSettings, DirectCast throws InvalidCastException. If a
	''' type inside the graph is rejected, the binder throws SerializationException.
	''' </summary>
	Function GetPrinterSettingsOud(data() As Byte) As PrinterSettings
		If data Is Nothing OrElse DBNull.Value.Equals(data) Then
			Return Nothing
		Else
			Dim binFormatter As New BinaryFormatter()
			binFormatter.Binder = New PrinterSettingsBinder()
			Using ms As New System.IO.MemoryStream(data)
				Return DirectCast(binFormatter.Deserialize(ms), PrinterSettings)
			End Using
		End If
	End Function

	Private NotInheritable Class PrinterSettingsBinder
		Inherits SerializationBinder

		''' <summary>
		''' Each type named in the stream is resolved by its assembly-qualified name. It is accepted
		''' only if its element type is a primitive, String, or a System.Drawing.Printing type from
		''' the assembly that defines PrinterSettings.
		''' </summary>
		Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
			' Passing False makes Type.GetType return Nothing instead of throwing, so unresolvable
			' names fall through to the exception at the end.
			Dim t As Type = Type.GetType(typeName & ", " & assemblyName, False)
			If t IsNot Nothing Then
				Dim elementType As Type = t
				' Array levels are stripped one at a time, so Integer()() unwraps to Integer and
				' is then accepted as primitive.
				While elementType.IsArray
					elementType = elementType.GetElementType()
				End While
				If (elementType.Assembly Is GetType(PrinterSettings).Assembly AndAlso String.Equals(elementType.Namespace, "System.Drawing.Printing")) _
					OrElse elementType.IsPrimitive OrElse elementType Is GetType(String) Then
					Return t
				End If
			End If
			Throw New SerializationException("Unexpected type in printer settings data: " & typeName)
		End Function
	End Class

#End Region

End Class
