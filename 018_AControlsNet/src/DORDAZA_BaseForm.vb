' Base form that shows a status line and passes events from its child controls on to whoever
' handles the form's own events. Key presses from the embedded A_FkeysControl1 are raised again as
' FKeyPressed and SpecialKeyPressed. When a control is added to the form, AttachEvent hooks its
' focus events, walking down through GroupBox and Panel containers. As a result, ControlGotFocus
' and ControlLostFocus fire for the controls inside them. StatusMode picks the icon and colour of
' lblStatus, and StatusText sets its message.
Imports System
Imports System.Windows.Forms
Imports System.Drawing

Public Class DORDAZA_BaseForm
    Public Event FKeyPressed(ByVal Button As A_FkeysControl.at_FKeysEnum, ByVal e As KeyEventArgs)
    Public Event SpecialKeyPressed(ByVal Key As Keys)
    Public Event ControlGotFocus(ByVal sender As Object, e As EventArgs)
    Public Event ControlLostFocus(ByVal sender As Object, e As EventArgs)
    ''' <summary>
    ''' Each shield image is loaded once per form instance and reused on every StatusMode change.
    ''' </summary>
    Private imgShieldQuestion As Image = My.Resources.ShieldQuestion
    Private imgShieldWarning As Image = My.Resources.ShieldWarning
    Private imgShieldError As Image = My.Resources.ShieldError
    Private imgShieldOk As Image = My.Resources.ShieldOk

    ''' <summary>
    ''' Holds the control that most recently lost focus, not the one that has focus now. It stays
    ''' Nothing until the first LostFocus.
    ''' </summary>
    Public ReadOnly Property LastActiveControl As Control
        Get
            Return m_LastActiveControl
        End Get
    End Property

    Private m_Status As StatusModes
    Private m_LastActiveControl As Control
    Public ReadOnly Property FKeysControl As A_FkeysControl
        Get
            Return Me.A_FkeysControl1
        End Get
    End Property
    ''' <summary>
    ''' The Clear branch of the StatusMode setter empties this text, so set the mode before the
    ''' text.
    ''' </summary>
    Public Property StatusText As String
        Get
            Return Me.lblStatus.Text
        End Get
        Set(ByVal value As String)
            Me.lblStatus.Text = value
        End Set
    End Property
    Public Property StatusMode As StatusModes
        Get
            Return m_Status
        End Get
        Set(ByVal value As StatusModes)
            m_Status = value

            ' Aliases share values, so Info, Information and Bewerkingsmodus (all 10) take the Ok
            ' branch. Clear and its aliases (0), and any unnamed value such as 15, fall to Case
            ' Else.
            Select Case value
                Case StatusModes.Ok
                    lblStatus.Image = imgShieldOk
                    lblStatus.ForeColor = Color.Black
                Case StatusModes.Question
                    lblStatus.Image = imgShieldQuestion
                    lblStatus.ForeColor = Color.DarkBlue
                Case StatusModes.Warning
                    lblStatus.Image = imgShieldWarning
                    lblStatus.ForeColor = Color.DarkRed
                Case StatusModes.Error
                    lblStatus.Image = imgShieldError
                    lblStatus.ForeColor = Color.DarkRed
                ' Only this branch also wipes the status text; the other modes keep the current
                ' message.
                Case Else
                    lblStatus.Image = Nothing
                    lblStatus.ForeColor = Color.Black
                    lblStatus.Text = ""
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Five distinct values; every other name is an alias that behaves exactly like the value it
    ''' equals.
    ''' </summary>
    Public Enum StatusModes
        Clear = 0
        Ok = 10
        Question = 20
        Warning = 30
        [Error] = 40
        None = Clear
        Normal = Clear
        NormalLight = Clear
        Info = Ok
        Information = Ok
        Bewerkingsmodus = Ok
        ErrorMode = [Error]
    End Enum


    ''' <summary>
    ''' Passes the key and its arguments on unchanged so users of the form need not handle
    ''' A_FkeysControl1 directly.
    ''' </summary>
    Private Sub A_FkeysControl1_FKeyPressed(ByVal Button As A_FkeysControl.at_FKeysEnum, e As KeyEventArgs) Handles A_FkeysControl1.FKeyPressed

        RaiseEvent FKeyPressed(Button, e)

    End Sub

    ''' <summary>
    ''' Fires for controls added directly to the form; each one gets both focus handlers.
    ''' </summary>
    Private Sub DORDAZA_BaseForm_ControlAdded(sender As Object, e As ControlEventArgs) Handles Me.ControlAdded
        AttachEvent(e.Control, "gotfocus")
        AttachEvent(e.Control, "lostfocus")

    End Sub

    Private Sub DORDAZA_BaseForm_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub Control_GotFocus(ByVal sender As Object, e As EventArgs)

        RaiseEvent ControlGotFocus(sender, e)
    End Sub

    Private Sub Control_LostFocus(ByVal sender As Object, e As EventArgs)
        ' The control is recorded before the event is raised, so ControlLostFocus handlers already
        ' see it in LastActiveControl.
        m_LastActiveControl = sender
        RaiseEvent ControlLostFocus(sender, e)
    End Sub

    Private Sub AttachEvent(ByRef BaseControl As Control, ByVal [Event] As String)


        ' GroupBox and Panel get no handler themselves, only the children they hold at this
        ' moment, searched recursively. Other containers are hooked as single controls.
        If (TypeOf BaseControl Is GroupBox) OrElse (TypeOf BaseControl Is Panel) Then
            For Each ptrControl As Control In BaseControl.Controls
                AttachEvent(ptrControl, [Event])
            Next
        Else
            ' The event name is compared case-insensitively; any name other than these two hooks
            ' nothing.
            Select Case [Event].ToLower
                Case "gotfocus"
                    ' Casting first means that if one of these types declares its own GotFocus
                    ' event, that event is hooked instead of Control.GotFocus.
                    If TypeOf BaseControl Is A_TextV3 Then
                        AddHandler CType(BaseControl, A_TextV3).GotFocus, AddressOf Control_GotFocus
                    ElseIf TypeOf BaseControl Is A_Checkbox Then
                        AddHandler CType(BaseControl, A_Checkbox).GotFocus, AddressOf Control_GotFocus
                    ElseIf TypeOf BaseControl Is A_ComboBox Then
                        AddHandler CType(BaseControl, A_ComboBox).GotFocus, AddressOf Control_GotFocus
                    ElseIf TypeOf BaseControl Is A_DatumHerhaalSelector Then
                        AddHandler CType(BaseControl, A_DatumHerhaalSelector).GotFocus, AddressOf Control_GotFocus

                    Else
                        AddHandler BaseControl.GotFocus, AddressOf Control_GotFocus
                    End If
                Case "lostfocus"
                    If TypeOf BaseControl Is A_TextV3 Then
                        AddHandler CType(BaseControl, A_TextV3).LostFocus, AddressOf Control_LostFocus
                    ElseIf TypeOf BaseControl Is A_Checkbox Then
                        AddHandler CType(BaseControl, A_Checkbox).LostFocus, AddressOf Control_LostFocus
                    ElseIf TypeOf BaseControl Is A_ComboBox Then
                        AddHandler CType(BaseControl, A_ComboBox).LostFocus, AddressOf Control_LostFocus
                    ElseIf TypeOf BaseControl Is A_DatumHerhaalSelector Then
                        AddHandler CType(BaseControl, A_DatumHerhaalSelector).LostFocus, AddressOf Control_LostFocus
                    Else
                        AddHandler BaseControl.LostFocus, AddressOf Control_LostFocus
                    End If
            End Select
        End If


    End Sub
    ''' <summary>
    ''' Passes the key from A_FkeysControl1 through unchanged.
    ''' </summary>
    Private Sub A_FkeysControl1_SpecialKeyPressed(ByVal Key As Keys) Handles A_FkeysControl1.SpecialKeyPressed
        RaiseEvent SpecialKeyPressed(Key)
    End Sub

End Class
