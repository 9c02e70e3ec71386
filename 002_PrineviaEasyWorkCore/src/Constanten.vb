''' <summary>
''' Holds an application ID and secret as public constants that callers read through the class name.
''' </summary>
Public Class Constanten
    Public Const MijnGrossier_AppId As Integer = 0
    Public Const MijnGrossier_AppSecret As String = "YOUR_APP_SECRET"
End Class
