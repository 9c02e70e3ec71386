Imports Prinevia.EasyCore.WinForms
Imports Microsoft.InteropFormTools

<InteropForm()>
Public Class frmCheckUpdate
  ' Voor deze code is de volgende Nuget package nodig.
  ' "EasyCoreInteropFormsTools_DevX". 

  Private m_versionNew As Integer = 0
  Private m_versionCurrent As Integer = 0
  Private m_navigated As Boolean = False

  ''' <summary>
  ''' The flag is set before parsing, so the wait loop in CheckVersion ends even when the page lacks
  ''' the expected elements.
  ''' </summary>
  Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
    m_navigated = True
    Try
      ' Deze waarde is alleen bedoeld voor het vergelijken. Wil deze voor debug of info ook tonen dan is dat op de html page als tekst regel te tonen.
      WebBrowser1.Document.GetElementById("versieoud").InnerText = m_versionCurrent.ToString
      Dim versieNew As String = WebBrowser1.Document.GetElementById("versie").InnerText.Trim
      ' Only numeric text is used. A value CInt cannot convert is caught below and leaves
      ' m_versionNew at 0.
      If versieNew.Trim <> "" AndAlso IsNumeric(versieNew) Then
        m_versionNew = CInt(versieNew)
      End If
    Catch ex As Exception

    End Try
  End Sub

  Private Sub CheckVersion()
    ' 0 means no version was read. The dialog opens only for a strictly higher version.
    If m_versionNew <> 0 _
      AndAlso m_versionNew > m_versionCurrent Then
      ShowDialog()
    End If
  End Sub

  ''' <summary>
  ''' Controleert of er een nieuwere versie Easy-work is dan de code 'currentVersion'.
  ''' </summary>
  ''' <returns>Retourneert de waarde van de nieuwere versie.</returns>
  <InteropFormMethod()>
  Public Function CheckVersion(currentVersion As Integer) As Integer
    m_versionCurrent = currentVersion
    Try
      ' Before the first load the Document is Nothing. The value is then written in
      ' DocumentCompleted.
      If WebBrowser1.Document IsNot Nothing Then
        WebBrowser1.Document.GetElementById("versieoud").InnerText = m_versionCurrent.ToString
      End If
    Catch ex As Exception

    End Try
    ' Pumps messages with no time limit until the page has completed at least once.
    Do
      Application.DoEvents()
    Loop Until m_navigated

    CheckVersion()

    ' Returns the web version even when it is not newer, or 0 when none was read.
    Return m_versionNew
  End Function

  Private Sub frmCheckUpdate__FunctietoetsIngedrukt(functietoets As EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys, control As Control) Handles Me._FunctietoetsIngedrukt
    Select Case functietoets
      Case EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F4
        ' Sluit window 
        Me.Close()
    End Select
  End Sub

  Private Sub frmCheckUpdate__SetFunctietoetsenVoorControl(control As Control) Handles Me._SetFunctietoetsenVoorControl
    _SetFunctietoets(EasyCore.WinForms.UcFunctieToetsen.FunctionButton.FunctionKeys.F4, "Terug", True, False, Me)
  End Sub

  Private Sub frmCheckUpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
      Case Keys.Enter
        ' Sluit window 
        Me.Close()
    End Select
  End Sub
End Class
