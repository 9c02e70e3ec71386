' Exposes the frmCheckUpdate form to COM clients. The constructor creates the form and registers
' it with the interop proxy base. CheckVersion then passes the caller's version number to that
' form and returns the form's answer.
Imports Microsoft.InteropFormTools

Namespace Interop

    <System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.AutoDual),
     System.Runtime.InteropServices.ComVisible(True)>
    Public Class frmCheckUpdate
        Inherits InteropFormProxyBase

        Public Sub New()
            MyBase.New()
            Me.FormInstance = New Global.Prinevia.EasyWork.VB6.frmCheckUpdate()
            Me.RegisterFormInstance()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()>
        Public Overridable Function CheckVersion(ByVal currentVersion As Integer) As Integer
            ' The cast works because the constructor stored a frmCheckUpdate in FormInstance.
            Return CType(Me.FormInstance, Global.Prinevia.EasyWork.VB6.frmCheckUpdate).CheckVersion(currentVersion)
        End Function

    End Class

End Namespace
