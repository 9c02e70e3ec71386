Imports System.ComponentModel
Imports DevExpress.Utils
Imports Prinevia.EasyCore.WinForms.Components

Namespace EasyControls
''' <summary>
''' Standard DevX-groupcontrol with link to captionimage and caption if available
''' </summary>
''' <remarks></remarks>
<System.ComponentModel.ToolboxItem(True)> _
<System.Drawing.ToolboxBitmap(GetType(DevExpress.XtraEditors.GroupControl))> _
Public Class GroupControl
    Inherits DevExpress.XtraEditors.GroupControl


    ''' <summary>
    ''' Used both as the designer default and, parsed as left,top,right,bottom, in New; change only
    ''' this string to keep the two the same.
    ''' </summary>
    Private Const C_DefaultMargin As String = "0,0,0,0"
    ''' <summary>
    ''' Must name a GroupElementLocation member; New assigns AfterText directly, so changing this
    ''' alone makes the designer default differ from the real one.
    ''' </summary>
    Private Const C_CustomHeaderButtonsLocation As String = "AfterText"


    ''' <summary>
    ''' Flag to establish the linking behavior of the caption and captionimage with an UserControl that is embedded in it
    ''' </summary>
    ''' <remarks></remarks>
    Private _AutoLinkModule As Boolean

    Private m_controlGroupController As ucControlGroupController = Nothing

    ''' <summary>
    ''' GroupControlClicked is raised with Nothing as e, so handlers must not read e.
    ''' </summary>
    Public Delegate Sub GroupControlClickedEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    <System.ComponentModel.DefaultValue(GetType(Boolean), "False")> _
 <System.ComponentModel.ParenthesizePropertyName(True)> _
 <System.ComponentModel.Browsable(True)> _
    Public Property AutoLinkModule() As Boolean
        Get
            Return _AutoLinkModule
        End Get
        Set(ByVal value As Boolean)
            Me._AutoLinkModule = value
        End Set
    End Property

    <ParenthesizePropertyName(True)> _
    Public Property ControlGroupController As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            If value Is m_controlGroupController Then
                Return
            End If
            If m_controlGroupController IsNot Nothing Then
                m_controlGroupController.Remove(Me)
            End If
            If value IsNot Nothing Then
                value.Add(Me)
            End If
            m_controlGroupController = value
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

    <DefaultValue(GetType(GroupElementLocation), C_CustomHeaderButtonsLocation)> _
    Public Overloads Property CustomHeaderButtonsLocation As GroupElementLocation        'Note: weird place to place this i.c.w. listbox and combobox but the compiler needs this in order to compile  
        Get
            Return MyBase.CustomHeaderButtonsLocation
        End Get
        Set(ByVal value As GroupElementLocation)
            MyBase.CustomHeaderButtonsLocation = value
        End Set
    End Property

    Public Event GroupControlClicked As GroupControlClickedEventHandler

    Public Sub New()
        ' Caption keeps its size and family and is made bold.
        Me.AppearanceCaption.Font = New Font(Me.AppearanceCaption.Font.FontFamily, AppearanceCaption.Font.Size, FontStyle.Bold)
        MyBase.Margin = New Padding(CInt(C_DefaultMargin.Split(","c)(0)), CInt(C_DefaultMargin.Split(","c)(1)), CInt(C_DefaultMargin.Split(","c)(2)), CInt(C_DefaultMargin.Split(","c)(3)))
        MyBase.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        ' Default image; an auto-linked module may replace it, and removing one clears it.
        MyBase.CaptionImage = My.Resources.Logo_16x16

    End Sub

    Public Sub SetDefaultsForChildControls()
        GlobalFunctions.SetDefaultsForChildControls(Me)
    End Sub

    Private Sub GroupControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        RaiseEvent GroupControlClicked(Me, Nothing)
    End Sub

    Private Sub InitializeComponent()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl
        '
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Link the control Caption to @this caption and controlimage to this captionimage, if applicable
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GroupControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles MyBase.ControlAdded
        ' Only UcBaseFunctionkeysDevX children link; an empty caption or a Nothing image leaves
        ' the current value in place.
        If Me.AutoLinkModule Then
            If TypeOf e.Control Is UcBaseFunctionkeysDevX Then
                Dim baseControl As UcBaseFunctionkeysDevX = CType(e.Control, UcBaseFunctionkeysDevX)
                If baseControl.Caption IsNot Nothing AndAlso baseControl.Caption <> "" Then
                    Me.Text = baseControl.Caption
                End If
                If baseControl.CaptionImage IsNot Nothing Then
                    MyBase.CaptionImage = baseControl.CaptionImage
                End If
            End If
        End If
    End Sub

    Private Sub GroupControl_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        If Me.AutoLinkModule Then
            If TypeOf e.Control Is UcBaseFunctionkeysDevX Then
                ' Removing any such module clears both text and image, even when another module is
                ' still embedded.
                Me.Text = ""
                MyBase.CaptionImage = Nothing
            End If
        End If
    End Sub

    Private Sub GroupControl_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        ' Only traces; validation is never cancelled here.
        Trace.WriteLine($"{Me.Name} Validating")
    End Sub

    ''' <summary>
    ''' GotFocus handle when this control receives focus
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        ' Focus is reported before the base raises GotFocus.
        FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub
End Class
End Namespace
