Imports Prinevia.EasyCore.WinForms

''' <summary>Modal viewer for one PDF answer of the RDW: print, save under the suggested name, or close.</summary>
Public Class frmPDFDevX
    Inherits Form

    Private ReadOnly m_Viewer As New EasyControls.PDFViewer With {.Dock = DockStyle.Fill, .Name = "PdfViewer"}
    Private m_Bestandsnaam As String = ""

    Public Sub New()
        Dim knoppen As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
        Dim sluiten As New Button With {.Text = "Sluiten", .DialogResult = DialogResult.Cancel}
        Dim opslaan As New Button With {.Text = "Opslaan"}
        Dim afdrukken As New Button With {.Text = "Afdrukken"}
        ' The name is read at click time, so Save uses the file name given to the latest
        ' ShowDialog call.
        AddHandler opslaan.Click, Sub() m_Viewer.Save(m_Bestandsnaam, True)
        AddHandler afdrukken.Click, Sub() m_Viewer.Print()
        ' With RightToLeft flow, Sluiten sits at the right edge, then Opslaan, then Afdrukken.
        knoppen.Controls.AddRange({sluiten, opslaan, afdrukken})
        ' The viewer is added before the panel, so the panel is docked first along the bottom and
        ' the Fill viewer takes only the remaining space.
        Controls.Add(m_Viewer)
        Controls.Add(knoppen)
        CancelButton = sluiten
        StartPosition = FormStartPosition.CenterParent
        Size = New Size(800, 900)
    End Sub

    ''' <summary>
    ''' Title, file name and PDF bytes are set before the modal call. Opslaan and Afdrukken do not
    ''' close the form; Sluiten or Esc return Cancel.
    ''' </summary>
    Public Overloads Function ShowDialog(titel As String, pdf As Byte(), bestandsnaam As String, owner As IWin32Window) As DialogResult
        Text = titel
        m_Bestandsnaam = bestandsnaam
        m_Viewer.PDFDocument = pdf
        Return ShowDialog(owner)
    End Function
End Class
