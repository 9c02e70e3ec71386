' Wraps the DevExpress PDF viewer so a PDF can be shown from a byte array and written to disk from
' those same bytes. Setting PDFDocument replaces what is displayed. Save writes the stored bytes,
' with an optional file dialog and an overwrite prompt. Gaining focus notifies
' FunctionKeysManager, and the ControlGroupController setter keeps group membership in step.
Option Strict On
Option Explicit On
Option Compare Binary
Option Infer On

Imports System.ComponentModel
Imports System.IO
Imports System.Security.Permissions
Imports Prinevia.EasyCore.WinForms.Components
Imports DevExpress.Pdf
Imports DevExpress.XtraPdfViewer

Namespace EasyControls
<ToolboxItem(True)>
<ToolboxBitmap(GetType(DevExpress.XtraLayout.LayoutControl))>
Public Class PDFViewer
    Inherits DevExpress.XtraPdfViewer.PdfViewer

#Region "Properties"

    Private m_controlGroupController As ucControlGroupController = Nothing
    <ParenthesizePropertyName(True)>
    Public Property ControlGroupController() As ucControlGroupController
        Get
            Return m_controlGroupController
        End Get
        Set(ByVal value As ucControlGroupController)
            ' Leaves the old group and joins the new one only when the group really changes;
            ' assigning Nothing just leaves the old group.
            If (value Is Nothing) Then
                If (m_controlGroupController IsNot Nothing) Then m_controlGroupController.Remove(Me)
            Else
                If (m_controlGroupController IsNot Nothing AndAlso m_controlGroupController IsNot value) Then m_controlGroupController.Remove(Me)
                If (m_controlGroupController IsNot value) Then value.Add(Me)
            End If
            m_controlGroupController = value
        End Set
    End Property

    Private m_PDFDocument As Byte() = Nothing
    Public Property PDFDocument As Byte()
        Get
            Return m_PDFDocument
        End Get
        Set(ByVal value As Byte())
            ' The current document is closed before loading, so assigning Nothing leaves the
            ' viewer empty. DetachStreamAfterLoadComplete makes the viewer load fully without
            ' holding on to the MemoryStream, which the Using block then disposes.
            m_PDFDocument = value
            CloseDocument()
            If m_PDFDocument IsNot Nothing Then
                Using ms As New MemoryStream(m_PDFDocument)
                    Me.DetachStreamAfterLoadComplete = True
                    LoadDocument(ms)
                End Using
            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Writes the stored bytes, not anything edited in the viewer, and does nothing when no
    ''' document is set. Cancelling the dialog or declining the overwrite prompt ends without
    ''' writing. Any exception along the way shows one failure message instead of propagating.
    ''' </summary>
    Public Shadows Sub Save(filename As String, Optional showSaveAsDialog As Boolean = False)
        If m_PDFDocument IsNot Nothing Then
            Try
                If showSaveAsDialog Then
                    Dim dlg As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
                    dlg.AddExtension = True
                    dlg.AutoUpgradeEnabled = True
                    dlg.CheckFileExists = False
                    dlg.CheckPathExists = True
                    dlg.CreatePrompt = False
                    dlg.DefaultExt = ".pdf"
                    dlg.FileName = filename
                    dlg.Filter = "PDF bestanden (*.pdf)|*.pdf|Alle bestanden (*.*)|*.*"
                    dlg.FilterIndex = 0
                    dlg.OverwritePrompt = False
                    dlg.Title = "PDF bestand opslaan..."
                    If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        filename = dlg.FileName
                    Else
                        Exit Sub
                    End If
                End If
                ' The check happens here, with OverwritePrompt off in the dialog, so the user is
                ' asked once whether the path came from the dialog or from the caller.
                If IO.File.Exists(filename) Then
                    If EcMsgBox.Show("Het bestand '" & filename & "' bestaat al._Wilt u het overschrijven?", (MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2), "", Nothing, False) = MsgBoxResult.Yes Then
                        IO.File.Delete(filename)
                    Else
                        Exit Sub
                    End If
                End If
                Using FileStream As New FileStream(filename, FileMode.Create)
                    FileStream.Write(m_PDFDocument, 0, m_PDFDocument.Length)
                    FileStream.Close()
                End Using
            Catch ex As Exception
                EcMsgBox.Show("Kan het bestand '" & filename & "' niet opslaan.", MsgBoxStyle.Exclamation, "", Nothing, False)
            End Try
        End If
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'PdfViewer
        '
        Me.AcceptsTab = False
        Me.DetachStreamAfterLoadComplete = True
        Me.DoubleBuffered = True
        Me.MaxPrintingDpi = 600
        Me.Name = "PDFViewer"
        Me.NavigationPaneInitialVisibility = DevExpress.XtraPdfViewer.PdfNavigationPaneVisibility.[Default]
        Me.NavigationPanePageVisibility = DevExpress.XtraPdfViewer.PdfNavigationPanePageVisibility.[Default]
        Me.ReadOnly = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Keeps up to 50 images cached and prints at no more than 600 dpi.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.ImageCacheSize = 50
        Me.MaxPrintingDpi = 600
        Me.DetachStreamAfterLoadComplete = True
    End Sub

    ''' <summary>
    ''' FunctionKeysManager is told before the base focus handling runs.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        FunctionKeysManager.Instance.ReceivedFocus(Me)
        MyBase.OnGotFocus(e)
    End Sub
End Class
End Namespace
