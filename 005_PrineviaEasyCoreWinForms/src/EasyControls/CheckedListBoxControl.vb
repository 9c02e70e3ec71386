' Extends the DevExpress checked list box so that, on gaining focus, it reports itself to
' FunctionKeysManager before the base focus handling runs.
Imports DevExpress.XtraEditors
Imports Prinevia.EasyCore.WinForms.Components
Imports DevExpress.Utils

Namespace EasyControls
''' <summary>
''' Class voor ListBoxen met Check Items
''' </summary>
<ToolboxBitmap(GetType(DevExpress.XtraEditors.CheckedListBoxControl))>
<ToolboxItem(True)>
Public Class CheckedListBoxControl
  Inherits DevExpress.XtraEditors.CheckedListBoxControl

  Public Sub New()
    MyBase.New()
  End Sub

#Region "FunctionKeysManager"

  Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
    FunctionKeysManager.Instance.ReceivedFocus(Me)
    MyBase.OnGotFocus(e)
  End Sub

#End Region

End Class
End Namespace
