' Handles tab switches in the services control and runs two RDW service requests. When the user
' moves between the APK vehicle-details tab and the APK report tab, it offers to carry the licence
' plate and report code across, resets the target tab and looks the plate up. Other tab changes
' reset the fields on the pages involved. The BPM and DVS routines fill a request from the form
' fields and call the shared service object with the chosen provider and the active credentials.
' They then bind the answer fields to a result grid or show the error.
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Prinevia.EasyCore.WinForms


Partial Public Class ucDiensten
  Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX


#Region " Kentekengegevens overnemen bij tabwissel "

  Private Sub pcDiensten_SelectedPageChanging(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles pcDiensten.SelectedPageChanging

    Dim KentekenGevonden As Boolean = False

    Dim TmpKenteken As String = ""
    Dim TmpMeldcode As String = ""

    ' Data moves only between the two APK tabs, and only when the source plate field is filled and
    ' the user answers Yes; otherwise KentekenGevonden stays False.
    If e.PrevPage Is tpAPKVoertuiggegevens AndAlso e.Page Is tpAPK_Melden Then
      If APKVoertuiggeg_Kenteken.Text <> "" Then
        If EcMsgBox.Show("Wilt u de kenteken gegevens overnemen naar het APK afmeldscherm?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
          TmpKenteken = APKVoertuiggeg_Kenteken.Text
          TmpMeldcode = APKVoertuiggeg_Meldcode.Text
          KentekenGevonden = True
        End If
      End If
    ElseIf e.PrevPage Is tpAPK_Melden AndAlso e.Page Is tpAPKVoertuiggegevens Then
      If APKMelden_Kenteken.Text <> "" Then
        If EcMsgBox.Show("Wilt u de kenteken gegevens overnemen naar het voertuig raadplegen scherm?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
          TmpKenteken = APKMelden_Kenteken.Text
          TmpMeldcode = APKMelden_Meldcode.Text
          KentekenGevonden = True
        End If
      End If
    End If

    ' PrevPage can be Nothing, and in that case no fields are reset.
    If Not e.PrevPage Is Nothing Then
      If e.PrevPage Is tpAPK_Melden OrElse e.PrevPage Is tpAPKVoertuiggegevens Then

        If KentekenGevonden Then

          If e.Page Is tpAPK_Melden Then

            ' Maak het scherm leeg
            Me.ClearAPKGedeeltelijk(True)
            ' The flag is set before FindKentekendata runs, so that call already sees it.
            m_KentekenChangedReplaceTellerstand = True

            ' If the lookup returns False, the plate and report code are still written into the
            ' cleared target fields, so the user's input is kept.
            If Not FindKentekendata(TmpKenteken, e.Page) Then
              APKMelden_Kenteken.Text = TmpKenteken
              APKMelden_Meldcode.Text = TmpMeldcode
            End If

            HighiliteTellerstand(Me.m_ActieveAutotgegevens, Nothing)

          ElseIf e.Page Is tpAPKVoertuiggegevens Then

            GlobalFunctions.SetDefaultsForChildControls(gcAPKVoertuiggeg.Parent)
            m_KentekenChangedReplaceTellerstand = True

            If Not FindKentekendata(TmpKenteken, e.Page) Then
              APKVoertuiggeg_Kenteken.Text = TmpKenteken
              APKVoertuiggeg_Meldcode.Text = TmpMeldcode
            End If

          End If

        Else

          ' The transfer was declined or the plate field was empty, so both pages are reset.
          Call GlobalFunctions.SetDefaultsForChildControls(e.Page)
          Call GlobalFunctions.SetDefaultsForChildControls(e.PrevPage)

        End If


      Else

        Call GlobalFunctions.SetDefaultsForChildControls(e.PrevPage) ' Om als je op de kenteken search klikt
        ' Bij de eerst opvolgenide transactie kunnen de vorige velden blijven staan
        ' Daarom maar extra reset bij het verlaten van een tab

      End If

    End If


  End Sub

#End Region

  Private Sub verwerkBPM()

    Dim d As New dataBPM
    With d.Aanvraag
      .Inruildatum = BPM_Inruildatum.DateTime
      .Kenteken = BPM_Kenteken.Text
      .Meldcode = BPM_Meldcode.Text
      .RDCNummer = m_ActiveUsernumber
    End With

    ' The provider comes from the radio group's EditValue, converted with CUInt and cast to
    ' RDW_Provider.
    Dim dRes = m_RDWDiensten.dienstBPM(d, CType(CUInt(rgProvider.EditValue), RDW_Provider), m_ActiveUsername, m_ActivePassword)

    If dRes.OK Then

      ' On success the transaction is raised as an event, carrying the outstanding BPM amount as
      ' Value, before the grid is bound.
      RaiseEvent _RDWTransactie(New Prinevia.RDW.EventData.ED_RDWTransactie With {
        .Dienst = Prinevia.RDW.EventData.ED_RDWTransactie.RDW_Diensten.BPM,
        .Kenteken = d.Antwoord.Kenteken,
        .AntwoordVelden = d.Antwoord.AlleVelden,
        .Value = d.Antwoord.OpenstaandBPMBedrag
      })

      gcBPMResultaat.DataSource = d.Antwoord.AlleVelden

    Else

      ' The grid is cleared on failure so results from an earlier request are not left on screen.
      gcBPMResultaat.DataSource = Nothing
      EcMsgBox.Show("Er is een fout opgetreden:_" & dRes.Message, MsgBoxStyle.Critical, "")

    End If

  End Sub

  Private Sub verwerkDVS()

    Dim d As New dataDVS
    With d.Aanvraag
      .Rijbewijsnummer = DVS_Rijbewijsnr.Text
      ' Only the date part of the birth date is sent, so any time of day is dropped.
      .Geboortedatum = DVS_Geboortedatum.DateTime.Date
      .RDCNummer = m_ActiveUsernumber
    End With

    Dim dRes = m_RDWDiensten.dienstDVS(d, CType(CUInt(rgProvider.EditValue), RDW_Provider), m_ActiveUsername, m_ActivePassword)

    If dRes.OK Then

      gcDVSResultaat.DataSource = d.Antwoord.AlleVelden

    Else

      gcDVSResultaat.DataSource = Nothing
      EcMsgBox.Show("Er is een fout opgetreden:_" & dRes.Message, MsgBoxStyle.Critical, "")

    End If

  End Sub

End Class
