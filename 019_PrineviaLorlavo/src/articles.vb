' One cart line of a Lorlavo result; ResultCart carries an array of them.
<Runtime.InteropServices.ComVisible(True)> Public Class articles
End Class
