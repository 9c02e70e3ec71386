Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


Namespace dbEvtato.Data
	
	<Table(Name:="dbo.CConstanten")>  _
	Partial Public Class CConstanten
		Implements INotifyPropertyChanging, INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _cs_DatabaseNaam As String
		
		Private _cs_TabelNaam As String
		
		Private _cs_VeldNaam As String
		
		Private _cs_ConstanteType As Short
		
		Private _cs_Alignment As Short
		
		Private _cs_Categorie As String
		
		Private _cs_VeldNummer As String
		
		Private _cs_VeldSoort As Char
		
		Private _cs_Omschrijving As String
		
		Private _cs_LinkTabel As String
		
		Private _cs_LinkKeyField As String
		
		Private _cs_LinkField As String
		
		Private _cs_FormatString As String
		
		Private _cs_CustomFilterString As String
		
		Private _cs_DataType As Nullable(Of Integer)
		
		Private _cs_A_TextStyle As Short
		
		Private _cs_AllowNegative As Boolean
		
		Private _cs_DefaultValue As String
		
		Private _cs_UseMinMaxValues As Boolean
		
		Private _cs_MaxValue As Decimal
		
		Private _cs_MinValue As Decimal
		
		Private _cs_MaxLength As Integer
		
		Private _cs_NrOfDecimals As Integer
		
		Private _cs_NulLatenZien As Boolean
		
		Private _cs_A_TextPrefixZeroos As Boolean
		
		Private _cs_AllowSpace As Boolean
		
		Private _cs_CanBeEmpty As Boolean
		
		Private _cs_A_TextSelectTextOnFocus As Boolean
		
		Private _cs_PrioVoorTruncate As Short
		
		Private _cs_Opmerkingen As String
		
		Private _cs_ToolTip As String
		
		Private _TmsUpdate As Nullable(Of Date)
		
		Private _Uid As Nullable(Of Short)
		
		Private _cs_MagTotaliseren As Boolean
		
		Public Sub New()
			MyBase.New
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_DatabaseNaam", DbType:="VarChar(10) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
		Public Property cs_DatabaseNaam() As String
			Get
				Return Me._cs_DatabaseNaam
			End Get
			Set
				If (String.Equals(Me._cs_DatabaseNaam, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_DatabaseNaam = value
					Me.SendPropertyChanged("cs_DatabaseNaam")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_TabelNaam", DbType:="VarChar(40) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
		Public Property cs_TabelNaam() As String
			Get
				Return Me._cs_TabelNaam
			End Get
			Set
				If (String.Equals(Me._cs_TabelNaam, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_TabelNaam = value
					Me.SendPropertyChanged("cs_TabelNaam")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_VeldNaam", DbType:="VarChar(40) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
		Public Property cs_VeldNaam() As String
			Get
				Return Me._cs_VeldNaam
			End Get
			Set
				If (String.Equals(Me._cs_VeldNaam, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_VeldNaam = value
					Me.SendPropertyChanged("cs_VeldNaam")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_ConstanteType", DbType:="SmallInt NOT NULL")>  _
		Public Property cs_ConstanteType() As Short
			Get
				Return Me._cs_ConstanteType
			End Get
			Set
				If ((Me._cs_ConstanteType = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_ConstanteType = value
					Me.SendPropertyChanged("cs_ConstanteType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_Alignment", DbType:="SmallInt NOT NULL")>  _
		Public Property cs_Alignment() As Short
			Get
				Return Me._cs_Alignment
			End Get
			Set
				If ((Me._cs_Alignment = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_Alignment = value
					Me.SendPropertyChanged("cs_Alignment")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_Categorie", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)>  _
		Public Property cs_Categorie() As String
			Get
				Return Me._cs_Categorie
			End Get
			Set
				If (String.Equals(Me._cs_Categorie, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_Categorie = value
					Me.SendPropertyChanged("cs_Categorie")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_VeldNummer", DbType:="VarChar(3) NOT NULL", CanBeNull:=false)>  _
		Public Property cs_VeldNummer() As String
			Get
				Return Me._cs_VeldNummer
			End Get
			Set
				If (String.Equals(Me._cs_VeldNummer, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_VeldNummer = value
					Me.SendPropertyChanged("cs_VeldNummer")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_VeldSoort", DbType:="VarChar(1) NOT NULL")>  _
		Public Property cs_VeldSoort() As Char
			Get
				Return Me._cs_VeldSoort
			End Get
			Set
				If ((Me._cs_VeldSoort = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_VeldSoort = value
					Me.SendPropertyChanged("cs_VeldSoort")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_Omschrijving", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
		Public Property cs_Omschrijving() As String
			Get
				Return Me._cs_Omschrijving
			End Get
			Set
				If (String.Equals(Me._cs_Omschrijving, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_Omschrijving = value
					Me.SendPropertyChanged("cs_Omschrijving")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_LinkTabel", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
		Public Property cs_LinkTabel() As String
			Get
				Return Me._cs_LinkTabel
			End Get
			Set
				If (String.Equals(Me._cs_LinkTabel, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_LinkTabel = value
					Me.SendPropertyChanged("cs_LinkTabel")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_LinkKeyField", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
		Public Property cs_LinkKeyField() As String
			Get
				Return Me._cs_LinkKeyField
			End Get
			Set
				If (String.Equals(Me._cs_LinkKeyField, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_LinkKeyField = value
					Me.SendPropertyChanged("cs_LinkKeyField")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_LinkField", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
		Public Property cs_LinkField() As String
			Get
				Return Me._cs_LinkField
			End Get
			Set
				If (String.Equals(Me._cs_LinkField, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_LinkField = value
					Me.SendPropertyChanged("cs_LinkField")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_FormatString", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
		Public Property cs_FormatString() As String
			Get
				Return Me._cs_FormatString
			End Get
			Set
				If (String.Equals(Me._cs_FormatString, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_FormatString = value
					Me.SendPropertyChanged("cs_FormatString")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_CustomFilterString", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
		Public Property cs_CustomFilterString() As String
			Get
				Return Me._cs_CustomFilterString
			End Get
			Set
				If (String.Equals(Me._cs_CustomFilterString, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_CustomFilterString = value
					Me.SendPropertyChanged("cs_CustomFilterString")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_DataType", DbType:="Int")>  _
		Public Property cs_DataType() As Nullable(Of Integer)
			Get
				Return Me._cs_DataType
			End Get
			Set
				If (Me._cs_DataType.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._cs_DataType = value
					Me.SendPropertyChanged("cs_DataType")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_A_TextStyle", DbType:="SmallInt NOT NULL")>  _
		Public Property cs_A_TextStyle() As Short
			Get
				Return Me._cs_A_TextStyle
			End Get
			Set
				If ((Me._cs_A_TextStyle = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_A_TextStyle = value
					Me.SendPropertyChanged("cs_A_TextStyle")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_AllowNegative", DbType:="Bit NOT NULL")>  _
		Public Property cs_AllowNegative() As Boolean
			Get
				Return Me._cs_AllowNegative
			End Get
			Set
				If ((Me._cs_AllowNegative = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_AllowNegative = value
					Me.SendPropertyChanged("cs_AllowNegative")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_DefaultValue", DbType:="VarChar(60)")>  _
		Public Property cs_DefaultValue() As String
			Get
				Return Me._cs_DefaultValue
			End Get
			Set
				If (String.Equals(Me._cs_DefaultValue, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_DefaultValue = value
					Me.SendPropertyChanged("cs_DefaultValue")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_UseMinMaxValues", DbType:="Bit NOT NULL")>  _
		Public Property cs_UseMinMaxValues() As Boolean
			Get
				Return Me._cs_UseMinMaxValues
			End Get
			Set
				If ((Me._cs_UseMinMaxValues = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_UseMinMaxValues = value
					Me.SendPropertyChanged("cs_UseMinMaxValues")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_MaxValue", DbType:="Decimal(15,5) NOT NULL")>  _
		Public Property cs_MaxValue() As Decimal
			Get
				Return Me._cs_MaxValue
			End Get
			Set
				If ((Me._cs_MaxValue = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_MaxValue = value
					Me.SendPropertyChanged("cs_MaxValue")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_MinValue", DbType:="Decimal(15,5) NOT NULL")>  _
		Public Property cs_MinValue() As Decimal
			Get
				Return Me._cs_MinValue
			End Get
			Set
				If ((Me._cs_MinValue = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_MinValue = value
					Me.SendPropertyChanged("cs_MinValue")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_MaxLength", DbType:="Int NOT NULL")>  _
		Public Property cs_MaxLength() As Integer
			Get
				Return Me._cs_MaxLength
			End Get
			Set
				If ((Me._cs_MaxLength = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_MaxLength = value
					Me.SendPropertyChanged("cs_MaxLength")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_NrOfDecimals", DbType:="Int NOT NULL")>  _
		Public Property cs_NrOfDecimals() As Integer
			Get
				Return Me._cs_NrOfDecimals
			End Get
			Set
				If ((Me._cs_NrOfDecimals = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_NrOfDecimals = value
					Me.SendPropertyChanged("cs_NrOfDecimals")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_NulLatenZien", DbType:="Bit NOT NULL")>  _
		Public Property cs_NulLatenZien() As Boolean
			Get
				Return Me._cs_NulLatenZien
			End Get
			Set
				If ((Me._cs_NulLatenZien = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_NulLatenZien = value
					Me.SendPropertyChanged("cs_NulLatenZien")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_A_TextPrefixZeroos", DbType:="Bit NOT NULL")>  _
		Public Property cs_A_TextPrefixZeroos() As Boolean
			Get
				Return Me._cs_A_TextPrefixZeroos
			End Get
			Set
				If ((Me._cs_A_TextPrefixZeroos = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_A_TextPrefixZeroos = value
					Me.SendPropertyChanged("cs_A_TextPrefixZeroos")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_AllowSpace", DbType:="Bit NOT NULL")>  _
		Public Property cs_AllowSpace() As Boolean
			Get
				Return Me._cs_AllowSpace
			End Get
			Set
				If ((Me._cs_AllowSpace = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_AllowSpace = value
					Me.SendPropertyChanged("cs_AllowSpace")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_CanBeEmpty", DbType:="Bit NOT NULL")>  _
		Public Property cs_CanBeEmpty() As Boolean
			Get
				Return Me._cs_CanBeEmpty
			End Get
			Set
				If ((Me._cs_CanBeEmpty = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_CanBeEmpty = value
					Me.SendPropertyChanged("cs_CanBeEmpty")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_A_TextSelectTextOnFocus", DbType:="Bit NOT NULL")>  _
		Public Property cs_A_TextSelectTextOnFocus() As Boolean
			Get
				Return Me._cs_A_TextSelectTextOnFocus
			End Get
			Set
				If ((Me._cs_A_TextSelectTextOnFocus = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_A_TextSelectTextOnFocus = value
					Me.SendPropertyChanged("cs_A_TextSelectTextOnFocus")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_PrioVoorTruncate", DbType:="SmallInt NOT NULL")>  _
		Public Property cs_PrioVoorTruncate() As Short
			Get
				Return Me._cs_PrioVoorTruncate
			End Get
			Set
				If ((Me._cs_PrioVoorTruncate = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_PrioVoorTruncate = value
					Me.SendPropertyChanged("cs_PrioVoorTruncate")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_Opmerkingen", DbType:="Text NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
		Public Property cs_Opmerkingen() As String
			Get
				Return Me._cs_Opmerkingen
			End Get
			Set
				If (String.Equals(Me._cs_Opmerkingen, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_Opmerkingen = value
					Me.SendPropertyChanged("cs_Opmerkingen")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_ToolTip", DbType:="Text NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
		Public Property cs_ToolTip() As String
			Get
				Return Me._cs_ToolTip
			End Get
			Set
				If (String.Equals(Me._cs_ToolTip, value) = false) Then
					Me.SendPropertyChanging
					Me._cs_ToolTip = value
					Me.SendPropertyChanged("cs_ToolTip")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TmsUpdate", DbType:="DateTime")>  _
		Public Property TmsUpdate() As Nullable(Of Date)
			Get
				Return Me._TmsUpdate
			End Get
			Set
				If (Me._TmsUpdate.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._TmsUpdate = value
					Me.SendPropertyChanged("TmsUpdate")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Uid", DbType:="SmallInt")>  _
		Public Property Uid() As Nullable(Of Short)
			Get
				Return Me._Uid
			End Get
			Set
				If (Me._Uid.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._Uid = value
					Me.SendPropertyChanged("Uid")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cs_MagTotaliseren", DbType:="Bit NOT NULL")>  _
		Public Property cs_MagTotaliseren() As Boolean
			Get
				Return Me._cs_MagTotaliseren
			End Get
			Set
				If ((Me._cs_MagTotaliseren = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._cs_MagTotaliseren = value
					Me.SendPropertyChanged("cs_MagTotaliseren")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If ((Me.PropertyChangingEvent Is Nothing)  _
						= false) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If ((Me.PropertyChangedEvent Is Nothing)  _
						= false) Then
				RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
			End If
		End Sub
	End Class
	
End Namespace
