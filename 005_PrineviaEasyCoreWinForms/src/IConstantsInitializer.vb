' Sets up a control, or the grid columns for a table with optional data fields excluded.
Imports DevExpress.XtraGrid.Columns



Public Interface IConstantsInitializer

    Sub SetupControl(control As Control)

    Sub SetupGrid(tableName As String, columns As GridColumnCollection, Optional excludeDatafields As String() = Nothing)

End Interface
