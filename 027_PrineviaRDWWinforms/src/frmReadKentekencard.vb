''' <summary>
''' Shows a vehicle registration card read through a KentekenCard.Reader, which is created when the
''' form is first shown, using the certificate paths. The reader's events are routed through
''' handlers that move each call onto the UI thread when needed, then update the message label and
''' the front and back pictures. m_LastCardInfo holds the last card read successfully; callers read
''' it through LastCardinfo after F10 closes the dialog with OK. Closing the form stops the reader.
''' </summary>
Public Class frmReadKentekencard
    Inherits Prinevia.EasyCore.WinForms.FrmBaseFunctionkeysDevX

    Public Sub New()
        InitializeComponent()
        lblMessage.Text = "Kaart invoeren..."
        lblMessage.ForeColor = Color.Red
    End Sub

    Private WithEvents m_KentekenCard As KentekenCard.Reader
    ''' <summary>
    ''' Defaults to two certificate files in the application's startup folder; the list is only read
    ''' when the reader is built in Shown, so setting it later has no effect on a running reader.
    ''' </summary>
    Private m_CertificatePath As New List(Of String) From {Application.StartupPath & "\CSCA NL eVRD 01.cer", Application.StartupPath & "\CSCA NL eVRD 02.crt"}
    Private m_LastCardInfo As KentekenCard.CardInfo

    Public Property CertificatePath As List(Of String)
        Get
            Return m_CertificatePath
        End Get
        Set(value As List(Of String))
            m_CertificatePath = value
        End Set
    End Property

    Public ReadOnly Property LastCardinfo As KentekenCard.CardInfo
        Get
            Return m_LastCardInfo
        End Get
    End Property


    ''' <summary>
    ''' The reader may raise its events off the UI thread, so each of these handlers re-enters
    ''' itself through Invoke, which blocks until the UI thread has run the matching private method.
    ''' </summary>
    Private Sub m_KentekenCard_CardError(msg As String) Handles m_KentekenCard.CardError
        If InvokeRequired Then
            Invoke(New MethodInvoker(Sub() CardError(msg)))
            Exit Sub
        End If
        CardError(msg)
    End Sub

    Private Sub m_KentekenCard_CardInserted(cardInfo As KentekenCard.CardInfo) Handles m_KentekenCard.CardInserted
        If InvokeRequired Then
            Invoke(New MethodInvoker(Sub() CardInserted(cardInfo)))
            Exit Sub
        End If
        CardInserted(cardInfo)
    End Sub

    Private Sub m_KentekenCard_CardRemoved(cardInfo As KentekenCard.CardInfo) Handles m_KentekenCard.CardRemoved
        If InvokeRequired Then
            Invoke(New MethodInvoker(Sub() CardRemoved(cardInfo)))
            Exit Sub
        End If
        CardRemoved(cardInfo)
    End Sub

    Private Sub m_KentekenCard_CardReading() Handles m_KentekenCard.CardReading
        If InvokeRequired Then
            Invoke(New MethodInvoker(Sub() CardReading()))
            Exit Sub
        End If
        CardReading()
    End Sub

    Private Sub CardError(msg As String)
        ' With no reader the label is not in use yet, so the error goes to a message box instead.
        If m_KentekenCard Is Nothing Then
            Prinevia.EasyCore.WinForms.EcMsgBox.Show(msg, MsgBoxStyle.Critical, "Kaartlezer fout...", Nothing, False)
        Else
            lblMessage.Text = msg
            lblMessage.ForeColor = Color.Red
        End If
        pbCardFront.Visible = False
        pbCardFront.Image = Nothing
        pbCardBack.Visible = False
        pbCardBack.Image = Nothing
        m_LastCardInfo = Nothing
    End Sub

    ''' <summary>
    ''' A null cardInfo means a card was read but held no data; it clears the stored card so F10
    ''' cannot take over stale data.
    ''' </summary>
    Private Sub CardInserted(cardInfo As KentekenCard.CardInfo)
        If cardInfo IsNot Nothing Then
            lblMessage.Text = "Kenteken: " & cardInfo.Kenteken_A
            lblMessage.ForeColor = Color.Black
            pbCardFront.Image = cardInfo.GetCardFrontAsBitmap
            pbCardBack.Image = cardInfo.GetCardBackAsBitmap
            pbCardFront.Visible = True
            pbCardBack.Visible = True
            m_LastCardInfo = cardInfo
        Else
            lblMessage.Text = "Geen gegevens gevonden..."
            lblMessage.ForeColor = Color.Red
            m_LastCardInfo = Nothing
        End If
    End Sub

    ''' <summary>
    ''' m_LastCardInfo is left as it is here, so a card read before removal can still be taken over.
    ''' </summary>
    Private Sub CardRemoved(cardInfo As KentekenCard.CardInfo)
        lblMessage.Text = "Kaart invoeren..."
        lblMessage.ForeColor = Color.Red
        pbCardFront.Visible = False
        pbCardFront.Image = Nothing
        pbCardBack.Visible = False
        pbCardBack.Image = Nothing
    End Sub

    ''' <summary>
    ''' Cleared while reading so LastCardinfo never returns a previous card during a new read.
    ''' </summary>
    Private Sub CardReading()
        lblMessage.Text = "Bezig met lezen..."
        lblMessage.ForeColor = Color.DarkGreen
        m_LastCardInfo = Nothing
    End Sub

    Private Sub frmReadKentekencard__FunctietoetsIngedrukt(ByVal functietoets As Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys, ByVal control As Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets
            Case Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys._F4
                ' Setting DialogResult on a modal form closes it; OK tells the caller to use
                ' LastCardinfo.
                Me.DialogResult = DialogResult.Cancel
            Case Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys._F10
                Me.DialogResult = DialogResult.OK
        End Select
    End Sub

    Private Sub frmReadKentekencard__SetFunctietoetsenVoorControl(ByVal control As System.Windows.Forms.Control) Handles Me._SetFunctietoetsenVoorControl
        _SetFunctietoets.Invoke(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys._F4, "", True, True, control)
        _SetFunctietoets.Invoke(Prinevia.EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys._F10, "Overnemen", True, True, control)
    End Sub

    Private Sub frmReadKentekencard_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If m_KentekenCard IsNot Nothing Then
            ' Assigning Nothing to the WithEvents field also detaches its handlers, so no late
            ' events reach the closing form.
            m_KentekenCard.StopReader()
            m_KentekenCard = Nothing
        End If
    End Sub

    Private Sub frmReadKentekencard_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If m_KentekenCard Is Nothing Then
            ' If the reader constructor throws, m_KentekenCard stays Nothing, so later CardError
            ' calls use a message box.
            Try
                m_KentekenCard = New Prinevia.KentekenCard.Reader(m_CertificatePath)
            Catch ex As Exception
                Dim pathString As String = ""
                For Each path As String In m_CertificatePath
                    pathString &= String.Format(", {0}", path)
                Next
                ' Each path is prefixed with ", ", so the first two characters are cut: paths "a"
                ' and "b" give ", a, b", then "a, b". An empty list leaves the string empty.
                If pathString.Length >= 2 Then
                    pathString = pathString.Substring(2)
                End If
                EasyCore.WinForms.EcMsgBox.Show("Certificaat pad: " & pathString & vbNewLine & "Fout: " & ex.Message, MsgBoxStyle.Critical, "Kaartlezer fout...", Nothing, False)
            End Try
        End If
    End Sub

End Class
