' Exposes the DevExpress tooltip controller in the toolbox under this namespace, adding no
' behaviour of its own.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace EasyControls

    <ToolboxItem(True)> _
    <ToolboxBitmap(GetType(DevExpress.Utils.ToolTipController))> _
    Public Class ToolTipController
        Inherits DevExpress.Utils.ToolTipController

        Public Sub New()

            MyBase.New()
        End Sub

    End Class

End Namespace
