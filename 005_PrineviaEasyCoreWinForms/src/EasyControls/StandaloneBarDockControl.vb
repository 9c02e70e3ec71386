Imports System.Drawing
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls
''' <summary>
''' Subclasses the DevExpress standalone bar dock control so that each time it gains focus it
''' registers itself with the shared FunctionKeysManager instance.
''' </summary>
<System.ComponentModel.ToolboxItem(True)>
<System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraBars.StandaloneBarDockControl))>
Public Class StandaloneBarDockControl

    Inherits DevExpress.XtraBars.StandaloneBarDockControl

#Region "Constructor"

    ''' <summary>
    ''' Adds no setup beyond the base constructor.
    ''' </summary>
    Public Sub New()

        MyBase.New()

    End Sub

#End Region

    Protected Overrides Sub OnGotFocus(e As EventArgs)

        ' Focus is reported to the function-key manager before the base raises GotFocus to
        ' subscribers.
        FunctionKeysManager.Instance.ReceivedFocus(Me)

        MyBase.OnGotFocus(e)

    End Sub

End Class
End Namespace
