' The argument of MultiBrowser's ConsoleMessage event.
Public Class MultiBrowserMessageArgs
    Inherits EventArgs
End Class
