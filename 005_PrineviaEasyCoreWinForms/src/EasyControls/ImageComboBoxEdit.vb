Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls
''' <remarks>EasyCoreWinForms Combobox-edit with image options</remarks>
<System.ComponentModel.ToolboxItem(True)> _
<System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraEditors.ImageComboBoxEdit))> _
Public Class ImageComboBoxEdit
    Inherits DevExpress.XtraEditors.ImageComboBoxEdit

    Public Sub New()
    End Sub
    ''' <summary>
    ''' GotFocus handle when this control receives focus
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        ' Reported to FunctionKeysManager before the base raises GotFocus.
        FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub
End Class
End Namespace
