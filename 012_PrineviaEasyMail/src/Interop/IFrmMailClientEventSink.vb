Namespace Interop

    ''' <summary>
    ''' The events the FrmMailClient proxy raises to its COM caller.
    ''' </summary>
    <System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)>
    <System.Runtime.InteropServices.ComVisible(True)>
    Public Interface IFrmMailClientEventSink
        Sub KlantZoekenHandler()
    End Interface

End Namespace
