' Exposes the DevExpress image combo box item in the EasyControls namespace with the base class's
' toolbox icon; it adds no members or behavior beyond the base class.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls

Namespace EasyControls
''' <summary>
''' Standard DevX-image combobox item
''' </summary>
''' <remarks></remarks>
<System.ComponentModel.ToolboxItem(True)> _
<System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraEditors.Controls.ImageComboBoxItem))> _
Public Class ImageComboBoxItem
    Inherits DevExpress.XtraEditors.Controls.ImageComboBoxItem


    Public Sub New()

    End Sub

End Class
End Namespace
