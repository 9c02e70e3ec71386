<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class SimpleLabelControl
    Inherits System.Windows.Forms.Label

End Class
