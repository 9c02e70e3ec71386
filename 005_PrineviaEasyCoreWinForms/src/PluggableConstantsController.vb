''' <summary>Combines an initializer a constants controller</summary>
''' <remarks>In this way, initialization of controls can be done without having a dependency to the control</remarks>
Public Class PluggableConstantsController
    Inherits UcBaseConstantsController

    ''' <summary>The initializer</summary>
    Private Shared m_Initializer As IConstantsInitializer

    ''' <summary>[Helper] Safely sets the initializer-field</summary>
    ''' <param name="initializer">.</param>
    ''' <remarks>This avoids an order-problem when dependency-injecting the initializer (plugin)</remarks>
    Public Shared Sub SetInitializer(initializer As IConstantsInitializer)
        ' The initializer is shared by all instances. The last call wins, and Nothing disables
        ' setup.
        m_Initializer = initializer
    End Sub

    Public Overrides Sub SetupControl(control As System.Windows.Forms.Control)
        ' With no initializer set, SetupControl and SetupGrid do nothing.
        m_Initializer?.SetupControl(control)
    End Sub

    Public Sub SetupGrid(tableName As String, columns As DevExpress.XtraGrid.Columns.GridColumnCollection, Optional excludeDatafields As String() = Nothing)
        m_Initializer?.SetupGrid(tableName, columns, excludeDatafields)
    End Sub
End Class
