' Exposes the DevExpress image collection in the EasyControls namespace with a toolbox entry and
' no added behavior.
Imports System.ComponentModel
Imports DevExpress.Utils


Namespace EasyControls
'Standard DevX-imagecollection
<System.ComponentModel.ToolboxItem(True)> _
<System.Drawing.ToolboxBitmap(GetType(DevExpress.Utils.ImageCollection))> _
Public Class ImageCollection
    Inherits DevExpress.Utils.ImageCollection


    Public Sub New()
    End Sub
End Class
End Namespace
