''' <summary>
''' Result contract in which IsOK is read-only while ErrorMessage and Data of type T are settable.
''' </summary>
Public Interface ROB_ResultInterface(Of T)
    ReadOnly Property IsOK As Boolean
    Property ErrorMessage As String
    Property Data As T
End Interface
