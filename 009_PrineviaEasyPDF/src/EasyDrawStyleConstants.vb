' Exposes five GDI+ dash styles as shared read-only Short properties of a COM-visible class, so
' they can be read as plain numbers. Each getter returns the DashStyle member's integer value
' narrowed to Short.
Imports System.Drawing.Drawing2D

<System.Runtime.InteropServices.ComVisible(True)>
Public Class EasyDrawStyleConstants

    Public Shared ReadOnly Property vbDash As Short
        Get
            Return DashStyle.Dash
        End Get
    End Property

    Public Shared ReadOnly Property vbDashDot As Short
        Get
            Return DashStyle.DashDot
        End Get
    End Property

    Public Shared ReadOnly Property vbDashDotDot As Short
        Get
            Return DashStyle.DashDotDot
        End Get
    End Property

    Public Shared ReadOnly Property vbDot As Short
        Get
            Return DashStyle.Dot
        End Get
    End Property

    Public Shared ReadOnly Property vbSolid As Short
        Get
            Return DashStyle.Solid
        End Get
    End Property


End Class
