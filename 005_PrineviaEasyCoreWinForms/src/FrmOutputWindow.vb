''' <summary>
''' Hosts a single shared, non-modal log window with a title, an optional icon and an optional info
''' line above a text area. Callers normally reach it through Instance, then set the display
''' properties and append lines with AddOutputLine, which puts the newest entry at the top. The
''' window registers F4 as its close key through the function-key events it handles.
''' </summary>
Public Class FrmOutputWindow

#Region "Parameters"
    Private Shared gInstance As FrmOutputWindow = Nothing
#End Region

#Region "Properties"
    Public Shared ReadOnly Property Instance() As FrmOutputWindow
        Get
            ' The first access creates and shows the shared window, and later accesses return that
            ' same window until it is closed, after which a new one is created.
            If gInstance Is Nothing OrElse gInstance.IsDisposed Then
                gInstance = New FrmOutputWindow()
                gInstance.Show()
            End If
            Return gInstance
        End Get
    End Property

    Public Property Title() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    Public Property Image() As Drawing.Image
        Get
            Return Me.pbIcon.Image
        End Get
        Set(ByVal value As Drawing.Image)
            Me.pbIcon.Image = value
            ' Setting Nothing hides the icon box, and any image makes it visible again.
            Me.pbIcon.Visible = value IsNot Nothing
        End Set
    End Property

    Public Property InfoText() As String
        Get
            Return lblInfo.Text
        End Get
        Set(ByVal value As String)
            lblInfo.Text = value
            ' Both Nothing and an empty string hide the label.
            lblInfo.Visible = Not String.IsNullOrEmpty(value)
        End Set
    End Property

    Public Property Output() As String
        Get
            Return txtOutput.Text
        End Get
        Set(ByVal value As String)
            txtOutput.Text = value
        End Set
    End Property
#End Region

    Public Sub AddOutputLine(ByRef text As String)
        ' Each line is prepended rather than appended, so the newest entry is on top, for example
        ' "14:03:07:042: saved" above older lines. The whole text is rebuilt on each call, so the
        ' cost grows with the log size. The text argument is not modified despite being ByRef.
        txtOutput.Text = Now.ToString("HH:mm:ss:fff") & ": " & text & vbNewLine & txtOutput.Text
    End Sub

    Private Sub FrmOutputWindow__SetFunctietoetsenVoorControl(ByVal control As Control) Handles Me._SetFunctietoetsenVoorControl
        _SetFunctietoetsV2(UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug, "Sluiten", True, False, Me)
    End Sub

    Private Sub FrmOutputWindow__FunctietoetsIngedrukt(ByVal functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByVal control As Control) Handles Me._FunctietoetsIngedrukt
        Select Case functietoets
            ' Closing disposes this non-modal window along with its log, so later output starts in
            ' an empty window.
            Case UcFunctieToetsen.FunctionButton.FunctionKeys.F4_Terug : Me.Close()
        End Select
    End Sub

End Class
