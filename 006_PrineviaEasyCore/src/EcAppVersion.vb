''' <summary>
''' Type of EcContext.AppVersion; no caller reads a member of it.
''' </summary>
Public Class EcAppVersion
End Class
