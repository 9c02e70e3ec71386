Imports System.ComponentModel
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls
''' <summary>
''' Standard DevX-image listbox
''' </summary>
''' <remarks></remarks>
<System.ComponentModel.ToolboxItem(True)> _
<System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraEditors.ImageListBoxControl))> _
Public Class ImageListBoxControl
    Inherits DevExpress.XtraEditors.ImageListBoxControl

    ''' <summary>
    ''' These strings are the designer defaults and are parsed in New, Size and MinimumSize as
    ''' width,height and Margin as left,top,right,bottom. A malformed value makes Int32.Parse throw
    ''' when the control is created.
    ''' </summary>
    Private Const C_DefaultSize As String = "100,22"
    Private Const C_DefaultMinimumSize As String = "0,22"
    Private Const C_DefaultMargin As String = "3,1,3,1"

    Private m_controlGroupController As ucControlGroupController = Nothing

    ''' <summary>
    ''' Always True for this control.
    ''' </summary>
    Public Overridable ReadOnly Property IsEditor As Boolean
        Get
            Return True
        End Get
    End Property

    <ParenthesizePropertyName(True)> _
    Public Property ControlGroupController As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            ' Clearing or replacing the controller calls Remove, and only on the controller held
            ' at that moment.
            If value Is Nothing Then
                If m_controlGroupController IsNot Nothing Then
                    m_controlGroupController.Remove(Me)
                End If
            Else
                If m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value Then
                    m_controlGroupController.Remove(Me)
                End If
                If m_controlGroupController IsNot value Then value.Add(Me)
            End If
            m_controlGroupController = value
        End Set
    End Property

    <DefaultValue(GetType(Size), C_DefaultSize)> _
    Public Shadows Property Size As Size        'Note: weird place to place this i.c.w. listbox and combobox but the compiler needs this in order to compile  
        Get
            Return MyBase.Size
        End Get
        Set(ByVal value As Size)
            MyBase.Size = value
        End Set
    End Property

    <DefaultValue(GetType(Size), C_DefaultMinimumSize)> _
    Public Shadows Property MinimumSize As Size        'Note: weird place to place this i.c.w. listbox and combobox but the compiler needs this in order to compile  
        Get
            Return MyBase.MinimumSize
        End Get
        Set(ByVal value As Size)
            MyBase.MinimumSize = value
        End Set
    End Property

    <DefaultValue(GetType(Padding), C_DefaultMargin)> _
    Public Shadows Property Margin As Padding        'Note: weird place to place this i.c.w. listbox and combobox but the compiler needs this in order to compile  
        Get
            Return MyBase.Margin
        End Get
        Set(ByVal value As Padding)
            MyBase.Margin = value
        End Set
    End Property

    Public Sub New()

        ' Size is set before MinimumSize; both heights are 22, so the size already meets the
        ' minimum.
        MyBase.Size = New Size(Int32.Parse(C_DefaultSize.Split(","c)(0)), Int32.Parse(C_DefaultSize.Split(","c)(1)))
        MyBase.MinimumSize = New Size(Int32.Parse(C_DefaultMinimumSize.Split(","c)(0)), Int32.Parse(C_DefaultMinimumSize.Split(","c)(1)))
        MyBase.Margin = New Padding(Int32.Parse(C_DefaultMargin.Split(","c)(0)), Int32.Parse(C_DefaultMargin.Split(","c)(1)), Int32.Parse(C_DefaultMargin.Split(","c)(2)), Int32.Parse(C_DefaultMargin.Split(","c)(3)))

    End Sub
    ''' <summary>
    ''' GotFocus handle when this control receives focus
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub
End Class
End Namespace
