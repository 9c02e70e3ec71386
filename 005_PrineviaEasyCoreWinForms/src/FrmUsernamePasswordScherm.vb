' Login dialog that collects a username and password and ends with DialogResult OK or Cancel. The
' title, description text and field length limits are designer properties that write straight
' through to the form caption, label and text boxes. F4 and F12 are registered when the base
' raises its set-keys event and are handled in its key-pressed event. Escape and Enter in the text
' boxes lead to the same outcomes. Every route to OK passes through CheckValues.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.Drawing.Design
Imports Prinevia.GenericResources.Enumerations
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen
Imports Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton

Public Class FrmUsernamePasswordScherm

#Region "constructors"

    Public Sub New()

        ' Dit aanroepen is vereist door de Windows Form Designer.
        InitializeComponent()

        ' Voeg eventuele initialisaties toe na de InitializeComponent() aanroep.
        Me.Omschrijving = "Voer uw gebruikersnaam" & Constants.vbCrLf & "en wachtwoord in."
        ' Both limits go through the property setters, so the text boxes get MaxLength 255 at
        ' once, matching the DefaultValue attributes.
        Me.GebruikersnaamMaxLengte = 255
        Me.WachtwoordMaxLengte = 255

    End Sub

#End Region 'constructors

#Region "properties"


#Region "Form properties"

    <System.ComponentModel.ParenthesizePropertyName(True), DefaultValue(GetType(String), "Inloggen...")>
    Public Property Titel As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            MyBase.Text = value
        End Set
    End Property

#End Region 'Form properties

#Region "Omschrijving"

    <ParenthesizePropertyName(True), DefaultValue(GetType(String), "Voer uw gebruikersnaam" & Constants.vbCrLf & "en wachtwoord in."), Editor(GetType(MultilineStringEditor), GetType(UITypeEditor))>
    Public Property Omschrijving As String
        Get
            Return LblOmschrijving.Text
        End Get
        Set(value As String)
            ' A literal backslash-n or an underscore each becomes a line break, so "Voer_uw naam"
            ' shows on two lines. The getter returns this converted text, not the value that was
            ' set.
            LblOmschrijving.Text = value.Replace("\n", vbCrLf).Replace("_", vbCrLf)
            ' The label is hidden when the given text is empty or only whitespace.
            LblOmschrijving.Visible = value.Trim <> ""
        End Set
    End Property

#End Region 'Omschrijving

#Region "Gebruikersnaam"

    Private _GebruikersnaamMaxLengte As Integer
    <ParenthesizePropertyName(True), DefaultValue(GetType(Integer), "255")>
    Public Property GebruikersnaamMaxLengte As Integer
        Get
            Return _GebruikersnaamMaxLengte
        End Get
        Set(value As Integer)
            _GebruikersnaamMaxLengte = value
            ' The field and the text box limit are kept equal. MaxLength limits typing only, not
            ' text assigned through Gebruikersnaam.
            txtGebruikersnaam.MaxLength = value
        End Set
    End Property

    <ParenthesizePropertyName(True), DefaultValue(GetType(String), "")>
    Public Property Gebruikersnaam As String
        Get
            Return txtGebruikersnaam.Text
        End Get
        Set(value As String)
            txtGebruikersnaam.Text = value
        End Set
    End Property

#End Region 'Gebruikersnaam

#Region "Wachtwoord"

    Private _WachtwoordMaxLengte As Integer
    <ParenthesizePropertyName(True), DefaultValue(GetType(Integer), "255")>
    Public Property WachtwoordMaxLengte As Integer
        Get
            Return _WachtwoordMaxLengte
        End Get
        Set(value As Integer)
            _WachtwoordMaxLengte = value
            txtWachtwoord.MaxLength = value
        End Set
    End Property

    <ParenthesizePropertyName(True), DefaultValue(GetType(String), "")>
    Public Property Wachtwoord As String
        Get
            Return txtWachtwoord.Text
        End Get
        Set(value As String)
            txtWachtwoord.Text = value
        End Set
    End Property

#End Region 'Wachtwoord

#End Region 'properties

#Region "event handlers"

#Region "myClass events"


    Private Sub FrmUsernamePasswordScherm__SetFunctietoetsenVoorControl(control As Windows.Forms.Control) Handles Me._SetFunctietoetsenVoorControl
        ' F4 is captioned Annuleren and F12 Ok. The key-pressed handler below maps these same two
        ' keys to Cancel and CheckValues.
        Me._SetFunctietoets.Invoke(FunctionKeys.F4_Terug, "Annuleren", True, False, Nothing)
        Me._SetFunctietoets.Invoke(FunctionKeys.F12_Verwerk, "Ok", True, False, Nothing)
    End Sub

    Private Sub FrmUsernamePasswordScherm__FunctietoetsIngedrukt(functietoets As FunctionKeys, control As Windows.Forms.Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets

            Case FunctionKeys.F4_Terug
                ' Setting DialogResult closes a form shown with ShowDialog and returns Cancel to
                ' the caller.
                Me.DialogResult = DialogResult.Cancel

            Case FunctionKeys.F12_Verwerk
                CheckValues()

        End Select

    End Sub

#End Region 'myClass events

#Region "object events"

    ''' <summary>
    ''' Both text boxes share this handler. Escape cancels from either box, but Enter submits only
    ''' from the password box, so Enter in the username box does nothing here.
    ''' </summary>
    Private Sub txt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGebruikersnaam.KeyDown, txtWachtwoord.KeyDown
        Select Case e.KeyCode

            Case Keys.Escape
                Me.DialogResult = DialogResult.Cancel

            Case Keys.Enter
                If sender Is txtWachtwoord Then
                    CheckValues()
                End If

        End Select
    End Sub

#End Region 'object events

#End Region 'event handlers

#Region "methods"

    ''' <summary>
    ''' Only one field has to be non-blank after trimming. Username "abc" with an empty password
    ''' gives OK, while "  " with "" gives Cancel.
    ''' </summary>
    Private Sub CheckValues()
        If txtGebruikersnaam.Text.Trim <> "" OrElse txtWachtwoord.Text.Trim <> "" Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

#End Region 'methods

End Class
