''' <summary>
''' Verboden constanten (zou niet moeten, maar indien wel...)
''' </summary>
Public Class ForbiddenConstants

    ''' <summary>
    ''' Constante Instellingen.DB.
    ''' </summary>
    Public Const ConstantenDbName As String = "ATLEp_Development"

End Class
