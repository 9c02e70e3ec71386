' Builds a SEPA payment batch for COM callers in order. CreateBatch starts a Betaling for the
' debtor account, AddBetaling appends transactions, and ExportBestand writes the generated batch
' text to a file. All three share m_Betaling: calling CreateBatch again replaces the batch, and
' the other two return False while none exists.
Imports Prinevia.EasySEPA

''' <summary>
''' Dit is een <typeparamref name="ComClass"/> om SEPA betalingen te kunnen exporteren in de omgevingen waar tot nu toe ook EW-Data werd gebruikt.
''' </summary>
<ComClass()>
Public Class SEPA_Betaling

  Private m_Betaling As Betaling = Nothing

  Public Function CreateBatch(batchID As String, uitvoerdatum As Date, debiteurnaam As String, debiteurIBAN As String) As Boolean
    Dim result As Boolean = False
    ' The caller passes no BIC, so the debtor BIC is always derived from the IBAN.
    Dim debiteurBIC As String = Globals.BICFromIBAN(debiteurIBAN)
    m_Betaling = New Prinevia.EasySEPA.Betaling(batchID, uitvoerdatum, debiteurnaam, debiteurIBAN, debiteurBIC)
    ' A New expression cannot yield Nothing, so this is True whenever the constructor returns.
    If m_Betaling IsNot Nothing Then
      result = True
    End If
    Return result
  End Function

  Public Function AddBetaling(betalingsID As String, crediteurnaam As String, crediteurIBAN As String, crediteurBIC As String, omschrijving As String, bedrag As Double) As Boolean
    Dim result As Boolean = False
    Dim emErr As ErrorMessage
    ' A missing or whitespace-only BIC is replaced by one derived from the creditor IBAN.
    If String.IsNullOrEmpty(crediteurBIC) OrElse String.IsNullOrEmpty(crediteurBIC.Trim) Then
      crediteurBIC = Globals.BICFromIBAN(crediteurIBAN)
    End If
    If m_Betaling IsNot Nothing Then
      emErr = m_Betaling.AddSinglePaymentTransaction(betalingsID, crediteurnaam, crediteurIBAN, crediteurBIC, omschrijving, bedrag)
      ' Only error code 0 counts as success.
      If emErr.ErrorCode = 0 Then
        result = True
      End If
    End If
    Return result
  End Function

  Public Function ExportBestand(exportFilename As String) As Boolean
    Dim result As Boolean = False
    Dim errMsg As New ErrorMessage
    Dim sData As String
    If m_Betaling IsNot Nothing Then
      sData = m_Betaling.CreateBatch(errMsg)
      ' Both a zero error code and non-empty batch text are needed before any file is written.
      If errMsg.ErrorCode = 0 AndAlso Not String.IsNullOrEmpty(sData) Then
        Try
          ' Write to the file.
          Using fStream As New IO.FileStream(exportFilename, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
            ' Create a StreamWriter from FileStream.
            Dim writer As New IO.StreamWriter(fStream)

            ' Write the text.
            writer.WriteLine(sData)

            ' Close the writer.
            writer.Close()

            ' Close the stream.
            fStream.Close()
          End Using
          ' FileMode.Create overwrites an existing file. Any exception while writing skips this
          ' line and returns False.
          result = True
        Catch ex As Exception
        End Try
      End If
    End If
    Return result
  End Function

End Class
