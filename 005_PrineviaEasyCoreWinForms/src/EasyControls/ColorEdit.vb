' Wraps the DevExpress color editor with the same designer defaults and runtime hooks as the other
' easy controls. The constructor sets size, minimum size, margin, Enter-moves-next and
' DialogOnError from string constants. The shadowed properties carry DefaultValue attributes that
' match those constants, so the designer writes only values that differ. At runtime, entering the
' control clears EeException, an invalid value is handed to EcGlobals.SetErrorText, and gaining
' focus registers the control with FunctionKeysManager before the base focus handling runs.
Imports System.ComponentModel
Imports Prinevia.EasyCore.EasyException
Imports Prinevia.EasyCore.WinForms.Components
Imports DevExpress.XtraEditors.Controls

Namespace EasyControls

    <ToolboxItem(True)>
    <ToolboxBitmap(GetType(DevExpress.XtraEditors.ColorEdit))>
    Public Class ColorEdit
        Inherits DevExpress.XtraEditors.ColorEdit

#Region "Constants for Default Values"

        ''' <summary>
        ''' Defaults are kept as strings because the same text feeds both the DefaultValue
        ''' attributes and the constructor; "100,22" is split on the comma and the parts become
        ''' width 100 and height 22.
        ''' </summary>
        Private Const C_DefaultSize As String = "100,22"
        Private Const C_DefaultMinimumSize As String = "0,22"
        Private Const C_DefaultMargin As String = "3,1,3,1"

        '--8<---------------------------------------------------------------------

        Private Const C_EnterMoveNextControl As String = "True"

#End Region

#Region "Declarations"

        Private m_mandatoryField As Boolean

        ''' <summary>
        ''' Controller this control is registered with; the ControlGroupController setter keeps it
        ''' in step with the controller's Add and Remove calls.
        ''' </summary>
        Private m_controlGroupController As ucControlGroupController

        Private Const C_DialogOnError As String = "False"
        Private m_dialogOnError As Boolean

#End Region

#Region "Designer"

        <ParenthesizePropertyName(True)>
        Public Property ControlGroupController As ucControlGroupController
            Get
                Return m_controlGroupController
            End Get
            Set(value As ucControlGroupController)
                ' Setting Nothing unregisters from the current controller. Setting a new
                ' controller first unregisters from the old one and then registers with the new
                ' one. Assigning the same controller again calls neither Remove nor Add.
                If value Is Nothing Then
                    If Not m_controlGroupController Is Nothing Then m_controlGroupController.Remove(Me)
                Else
                    If Not m_controlGroupController Is Nothing AndAlso Not m_controlGroupController Is value Then m_controlGroupController.Remove(Me)
                    If Not m_controlGroupController Is value Then value.Add(Me)
                End If
                m_controlGroupController = value
            End Set
        End Property


        ''' <summary>
        ''' Shadowed only to attach a DefaultValue equal to the constructor's value; get and set
        ''' forward to the base property.
        ''' </summary>
        <DefaultValue(GetType(Boolean), C_EnterMoveNextControl)>
        Public Shadows Property EnterMoveNextControl As Boolean
            Get
                Return MyBase.EnterMoveNextControl
            End Get
            Set(value As Boolean)
                MyBase.EnterMoveNextControl = value
            End Set
        End Property

        <DefaultValue(GetType(Size), C_DefaultSize)>
        Public Shadows Property Size As Size
            Get
                Return MyBase.Size
            End Get
            Set(value As Size)
                MyBase.Size = value
            End Set
        End Property

        <DefaultValue(GetType(Size), C_DefaultMinimumSize)>
        Public Shadows Property MinimumSize As Size
            Get
                Return MyBase.MinimumSize
            End Get
            Set(value As Size)
                MyBase.MinimumSize = value
            End Set
        End Property

        <DefaultValue(GetType(Padding), C_DefaultMargin)>
        Public Shadows Property Margin As Padding
            Get
                Return MyBase.Margin
            End Get
            Set(value As Padding)
                MyBase.Margin = value
            End Set
        End Property

        <ParenthesizePropertyName(True)>
        <DefaultValue(GetType(Boolean), C_DialogOnError)>
        Public Property DialogOnError As Boolean
            Get
                Return m_dialogOnError
            End Get
            Set(value As Boolean)
                m_dialogOnError = value
            End Set
        End Property

#End Region

#Region "Private Events"

        Public Sub New()

            'Creating a new instance

            MyBase.New()

            m_controlGroupController = Nothing

            Size = New Drawing.Size(C_DefaultSize.Split(","c)(0), C_DefaultSize.Split(","c)(1))
            MinimumSize = New Drawing.Size(C_DefaultMinimumSize.Split(","c)(0), C_DefaultMinimumSize.Split(","c)(1))
            ' Each split part is converted implicitly to Integer, so "3,1,3,1" gives left 3, top
            ' 1, right 3, bottom 1.
            Margin = New Padding(C_DefaultMargin.Split(","c)(0), C_DefaultMargin.Split(","c)(1), C_DefaultMargin.Split(","c)(2), C_DefaultMargin.Split(","c)(3))
            EnterMoveNextControl = C_EnterMoveNextControl
            DialogOnError = C_DialogOnError

        End Sub

        Private Sub ColorEdit_Enter(sender As Object, e As EventArgs) Handles Me.Enter

            EeException.ClearException()

        End Sub

        ''' <summary>
        ''' Passes the per-control DialogOnError setting to EcGlobals.SetErrorText together with the
        ''' event data.
        ''' </summary>
        Private Sub ColorEdit_InvalidValue(sender As Object, e As InvalidValueExceptionEventArgs) Handles MyBase.InvalidValue

            EcGlobals.SetErrorText(e, DialogOnError)

        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            ' Melden bij functietoetsen manager
            FunctionKeysManager.Instance.ReceivedFocus(Me)

            ' The manager is told about the focus before the base focus handling runs.
            MyBase.OnGotFocus(e)
        End Sub

#End Region

    End Class

End Namespace
