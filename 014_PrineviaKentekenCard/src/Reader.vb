' Wraps a PC/SC card monitor, reads and checks a card on a background thread when one is inserted,
' and reports the outcome through events. The insertion callback starts a BackgroundWorker. It
' waits CardReadDelayMs, stops monitoring, reads the card and checks its authentication, then
' starts monitoring again. Its completion handler raises CardInserted or CardError. Removal raises
' CardRemoved directly.
Imports System.ComponentModel
Imports System.Security.Cryptography.X509Certificates
Imports EVR.Reader
Imports pcscc = PCSC

Public Class Reader

    Public Event CardInserted(cardInfo As CardInfo)
    Public Event CardRemoved(cardInfo As CardInfo)
    Public Event CardError(msg As String)
    Public Event CardReading()

    ''' <summary>
    ''' Certificates loaded by the constructor are kept so the reader can be rebuilt with the same
    ''' ones if a completed read fails.
    ''' </summary>
    Dim m_csca As X509Certificate2()
    Dim m_CardReader As eVRCardReader = Nothing
    ''' <summary>
    ''' The delay grows by 500 after each eVRCardReaderException while it is below 1500, so it goes
    ''' 900, 1400, 1900 and then stays there.
    ''' </summary>
    Dim m_CardReadDelayMs As Integer = 900

    Private WithEvents m_BWReadCard As BackgroundWorker = New BackgroundWorker With {
            .WorkerReportsProgress = False,
            .WorkerSupportsCancellation = False
        }

    Public Sub StopReader()
        If Not m_CardReader Is Nothing Then
            m_CardReader.StopMonitor()
            m_CardReader = Nothing
        End If
    End Sub

    Public Property CardReadDelayMs As Integer
        Get
            Return m_CardReadDelayMs
        End Get
        Set(value As Integer)
            ' Values below 400 are raised to it, so setting 250 stores 400.
            If value >= 400 Then
                m_CardReadDelayMs = value
            Else
                m_CardReadDelayMs = 400
            End If
        End Set
    End Property

    Public Sub New(certificatePaths As List(Of String))
        Try
            Dim certificateList As List(Of X509Certificate2) = New List(Of X509Certificate2)()
            For Each certificatePath As String In certificatePaths
                certificateList.Add(New X509Certificate2(certificatePath))
            Next
            If certificateList IsNot Nothing Then
                m_csca = certificateList.ToArray()
                m_CardReader = New eVRCardReader(m_csca, New pcscc.CardRemovedEvent(AddressOf Monitor_CardRemoved), New pcscc.CardInsertedEvent(AddressOf Monitor_CardInserted))
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub Monitor_CardInserted(sender As Object, e As pcscc.CardStatusEventArgs)
        ' An insertion that arrives while a read is still running is dropped, not queued.
        If Not m_BWReadCard.IsBusy Then
            m_BWReadCard.RunWorkerAsync(e)
        End If
    End Sub

    Private Sub Monitor_CardRemoved(sender As Object, e As pcscc.CardStatusEventArgs)
        ' No card data is passed on removal, only Nothing.
        RaiseEvent CardRemoved(Nothing)
    End Sub

    Private Function EVRCardValid() As Boolean
        Try

            ' The card is invalid if any check is not True or if any check throws, which the Catch
            ' below turns into False.
            If True <> m_CardReader.CardManagerDisabled() OrElse True <> m_CardReader.EFSOd.PassiveAuthentication OrElse True <> m_CardReader.EFSOd.IsValid Then
                Return False
            End If

            If True <> m_CardReader.EFAA.PassiveAuthentication OrElse True <> m_CardReader.EFAA.ActiveAuthentication Then
                Return False
            End If

            ' Registration B uses the same CRL setting as A before its checks are read.
            m_CardReader.RegistrationB.CRLCheckEnabled = m_CardReader.RegistrationA.CRLCheckEnabled

            Dim certificateValidRegA As Boolean = m_CardReader.RegistrationA.PassiveAuthentication AndAlso m_CardReader.RegistrationA.SignatureValid
            Dim certificateValidRegB As Boolean = m_CardReader.RegistrationB.PassiveAuthentication AndAlso m_CardReader.RegistrationB.SignatureValid
            ' Registration C needs only passive authentication, without a signature check.
            Dim certificateValidRegC As Boolean = m_CardReader.RegistrationC.PassiveAuthentication

            If Not certificateValidRegA OrElse Not certificateValidRegB OrElse Not certificateValidRegC Then
                Return False
            End If
            Return True
        Catch
            Return False
        End Try
    End Function

    Private Function ReadingCardData(readerName As String) As CardInfo
        Dim cardData As CardInfo = New CardInfo()
        Try
            m_CardReader.StopMonitor()
            RaiseEvent CardReading()
            m_CardReader.SelectReader(readerName)
            m_CardReader.Read(readerName)
            Dim valid As Boolean = Me.EVRCardValid()
            ' DisplayError mirrors the validity result.
            m_CardReader.DisplayError = valid
            If valid Then
                cardData = New CardInfo()
                cardData.SetData(m_CardReader.RegistrationA, m_CardReader.RegistrationB, m_CardReader.RegistrationC)
            Else
                cardData.ErrorMsg = "Ongeldige kaart"
            End If
        Catch ex As eVRCardReaderException
            cardData.ErrorMsg = "Kaart fout:" & vbNewLine & ex.Message
            If ex.InnerException IsNot Nothing Then
                cardData.ErrorMsg = cardData.ErrorMsg & String.Format("{0}{1}{2}{3}", vbNewLine, ex.InnerException.Message, vbNewLine, ex.InnerException.StackTrace)
            End If
            If m_CardReadDelayMs < 1500 Then
                m_CardReadDelayMs += 500
            End If
        End Try
        ' Monitoring resumes after a successful read and after a caught reader exception alike.
        m_CardReader.StartMonitor()
        Return cardData
    End Function

    Private Sub m_BWReadCard_DoWork(sender As Object, e As DoWorkEventArgs) Handles m_BWReadCard.DoWork
        Dim args As pcscc.CardStatusEventArgs = CType(e.Argument, pcscc.CardStatusEventArgs)
        ' The delay runs on the worker thread, so waiting here does not block the caller.
        Threading.Thread.Sleep(CardReadDelayMs)
        e.Result = Me.ReadingCardData(args.ReaderName)
    End Sub

    Private Sub m_BWReadCard_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles m_BWReadCard.RunWorkerCompleted
        Try
            Dim data As CardInfo = CType(e.Result, CardInfo)
            ' A CardInfo with errors comes from either a failed validation or a caught reader
            ' exception.
            If data Is Nothing OrElse data.HasErrors Then
                RaiseEvent CardError(data.ErrorMsg)
            Else
                RaiseEvent CardInserted(data)
            End If

        Catch ex As Exception
            RaiseEvent CardError("Kaart leesfout!")
            ' A fresh reader is built with the stored certificates and the same insert and remove
            ' callbacks.
            m_CardReader = New eVRCardReader(m_csca, New pcscc.CardRemovedEvent(AddressOf Monitor_CardRemoved), New pcscc.CardInsertedEvent(AddressOf Monitor_CardInserted))
        End Try
    End Sub

End Class
