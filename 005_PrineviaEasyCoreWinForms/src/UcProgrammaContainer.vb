''' <summary>
''' Shows one user control at a time in PcProgramma and keeps a list of every control loaded so far.
''' Setting ActiefProgramma adds the control to that list, or reuses a loaded control whose ToString
''' text matches, and then shows it. Showing a control links function keys both ways between it and
''' FunctieToetsenControl, so that control should be set before any program is shown. When a loaded
''' control raises its close event, it is unhooked, removed from the list and disposed. If it was
''' the active one, the control loaded just before it is shown instead.
''' </summary>
Public Class UcProgrammaContainer
    Public Sub New()
        InitializeComponent()
    End Sub

    Private m_actiefProgramma As UcBaseDevX
    Public Property ActiefProgramma As UcBaseDevX
        Get
            Return m_actiefProgramma
        End Get
        Set(value As UcBaseDevX)
            If Not value Is Nothing Then
                AddProgramma(value, True)
            End If
        End Set
    End Property

    Private g_geladenProgrammas As New List(Of UcBaseDevX)
    Private m_UcFunctieToetsen As UcFunctieToetsen
    Public Property FunctieToetsenControl As UcFunctieToetsen
        Get
            Return m_UcFunctieToetsen
        End Get
        Set(value As UcFunctieToetsen)
            m_UcFunctieToetsen = value
        End Set
    End Property

    ''' <summary>
    ''' ByRef lets ContainsProgrammaType swap in the loaded instance, so ShowProgramma shows that
    ''' instance rather than the one passed in.
    ''' </summary>
    Private Sub AddProgramma(ByRef programma As UcBaseDevX, Optional directTonen As Boolean = False)
        If Not ContainsProgrammaType(programma) Then
            AddHandler programma._CloseUserControl, AddressOf UcBaseDevX__CloseUserControl
            g_geladenProgrammas.Add(programma)
        End If
        If directTonen Then
            ShowProgramma(programma)
        End If
    End Sub

    Private Function ContainsProgrammaType(ByRef programma As UcBaseDevX, Optional ByVal vervangAlsGevonden As Boolean = True) As Boolean
        Dim bRetVal = False
        For Each userControl In g_geladenProgrammas
            ' Controls are matched on their ToString text, not by reference.
            If programma.ToString() = userControl.ToString() Then
                ' Because programma is ByRef, a match overwrites the caller's variable with the
                ' loaded instance.
                If vervangAlsGevonden Then programma = userControl
                bRetVal = True
                Exit For
            End If
        Next
        Return bRetVal
    End Function

    Private Sub ShowProgramma(ByRef programma As UcBaseDevX)
        ' The previous control leaves the panel but is not disposed; it stays in
        ' g_geladenProgrammas and can be shown again.
        PcProgramma.Controls.Clear()

        m_actiefProgramma = programma

        If Not m_UcFunctieToetsen Is Nothing Then
            ' Only the shown control receives function key presses; replacing the delegate unbinds
            ' the control shown before.
            m_UcFunctieToetsen.FunctietoetsIngedrukt = New UcFunctieToetsen.FunctietoetsIngedrukt_Delegate(AddressOf programma.HandleFunctietoets)
            programma._SetFunctietoets = New UcBaseDevX.SetFunctietoets_Delegate(AddressOf m_UcFunctieToetsen.SetFunctietoets)
            programma._CheckFunctietoets = New UcBaseDevX.CheckFunctietoets_Delegate(AddressOf m_UcFunctieToetsen.CheckFunctietoets)
            programma._DisableFunctietoetsen = New UcBaseDevX.DisableFunctietoetsen_Delegate(AddressOf m_UcFunctieToetsen.DisableFunctietoetsen)
        End If

        programma.Visible = True
        programma.Dock = DockStyle.Fill

        PcProgramma.Controls.Add(programma)
        programma.Focus()
    End Sub

    Private Sub CloseProgramma(ByRef programma As UcBaseDevX)
        If m_actiefProgramma Is programma Then
            Dim index = g_geladenProgrammas.IndexOf(programma)
            ' A list [A, B, C] with C active: closing C (index 2) shows B. Closing A (index 0)
            ' leaves nothing active and stops routing key presses.
            If (index > 0) Then
                ShowProgramma(g_geladenProgrammas(index - 1))
            Else
                m_actiefProgramma = Nothing
                If Not m_UcFunctieToetsen Is Nothing Then
                    m_UcFunctieToetsen.FunctietoetsIngedrukt = Nothing
                End If
            End If
        End If
        ' The handler is removed before Dispose, so the disposed control no longer leads back into
        ' CloseProgramma.
        RemoveHandler programma._CloseUserControl, AddressOf UcBaseDevX__CloseUserControl
        g_geladenProgrammas.Remove(programma)
        programma.Dispose()
    End Sub

    Private Sub UcBaseDevX__CloseUserControl(ByRef control As UcBaseDevX)
        CloseProgramma(control)
    End Sub


End Class
