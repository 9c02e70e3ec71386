''' <summary>
''' Shared enums and interfaces: dataset state, row-pointer base, exception codes, a database
''' context that runs an ExtSqlCommand or command text with parameters and returns a count, dataset,
''' table or first row, and an integer sequence.
''' </summary>
Public Enum ExtDataSetState
	Empty
	SingleTable
	SingleTableNoRows
	MultipleTables
	''' <summary>
	''' Alias of SingleTable: both hold the value 1, so they compare equal.
	''' </summary>
	Filled = SingleTable
End Enum

Public Enum ExtRowPointerMode
	ZeroBased
	OneBased
End Enum

Public Enum ExtDataSetExceptionCode
	Unknown
	SingleTableRequired
	RowPointerOutOfRange
End Enum

Public Interface IDbContext
	ReadOnly Property ConnectionString As String
	Function ExecuteNonQuery(command As ExtSqlCommand) As Integer
	Function ExecuteNonQuery(commandText As String, ParamArray params() As Object) As Integer
	Function GetExtDataSet(command As ExtSqlCommand) As ExtDataSet
	Function GetExtDataSet(commandText As String, ParamArray params() As Object) As ExtDataSet
	Function GetFirstDataRow(command As ExtSqlCommand) As DataRow
	Function GetFirstDataRow(commandText As String, ParamArray params() As Object) As DataRow
	Function GetDataTable(command As ExtSqlCommand) As DataTable
	Function GetDataTable(commandText As String, ParamArray params() As Object) As DataTable
End Interface

Public Interface IDbSequence
	Function GetNext() As Integer
End Interface
