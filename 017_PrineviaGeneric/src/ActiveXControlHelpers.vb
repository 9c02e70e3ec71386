' ActiveX plumbing shared by the Interop UserControls of 016 and 023.
Imports Microsoft.Win32

''' <summary>Marks a COM-registered class as an ActiveX control (HKCR\CLSID\{guid}\Control).</summary>
Public Module ComRegistration

    Public Sub RegisterControl(ByVal t As Type)
        Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey("CLSID\" & t.GUID.ToString("B"))
            key.CreateSubKey("Control").Close()
            Using misc As RegistryKey = key.CreateSubKey("MiscStatus")
                misc.SetValue("", "131457")
            End Using
        End Using
    End Sub

    Public Sub UnregisterControl(ByVal t As Type)
        Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey("CLSID\" & t.GUID.ToString("B"), True)
            If key Is Nothing Then Return
            key.DeleteSubKey("Control", False)
            key.DeleteSubKey("MiscStatus", False)
        End Using
    End Sub

End Module

Public Class ActiveXControlHelpers

    Public Const WM_DESTROY As Integer = &H2
    Public Const WM_SETFOCUS As Integer = &H7
    Public Const WM_PARENTNOTIFY As Integer = &H210

    Public Shared Function GetOleColorFromColor(ByVal c As Color) As Integer
        Return ColorTranslator.ToOle(c)
    End Function

    Public Shared Function GetColorFromOleColor(ByVal oleColor As Integer) As Color
        Return ColorTranslator.FromOle(oleColor)
    End Function

    ''' <summary>Keeps the focus on the active child while the control holds the focus.</summary>
    Public Shared Sub HandleFocus(ByVal c As Control)
        Dim container = TryCast(c, ContainerControl)
        If c.ContainsFocus AndAlso container?.ActiveControl IsNot Nothing AndAlso Not container.ActiveControl.Focused Then container.ActiveControl.Focus()
    End Sub

    ''' <summary>Calls handler when the control, or any child it holds now or later, loses the focus.</summary>
    Public Shared Sub WireUpHandlers(ByVal c As Control, ByVal handler As EventHandler)
        AddHandler c.LostFocus, handler
        AddHandler c.ControlAdded, Sub(s, e) WireUpHandlers(e.Control, handler)
        For Each child As Control In c.Controls
            WireUpHandlers(child, handler)
        Next
    End Sub

End Class
