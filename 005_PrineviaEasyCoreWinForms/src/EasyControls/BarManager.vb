Imports System.ComponentModel
Imports DevExpress.XtraBars

Namespace EasyControls

    ''' <summary>
    ''' Represents a container that controls sub-menus and their commands within an application form.
    ''' </summary>
    <ToolboxItem(True)> _
    <ToolboxBitmap(GetType(DevExpress.XtraBars.BarManager))> _
    Public Class BarManager
        Inherits DevExpress.XtraBars.BarManager

        ''' <summary>
        ''' Initializes a new instance of the <see cref="BarManager"/> class.
        ''' </summary>
        Public Sub New()

            ' Adds nothing to the base bar manager. The attributes only list it in the toolbox
            ' with the base icon.
            MyBase.New()
        End Sub

    End Class

End Namespace
