' Keeps the user's "beknopt" preference for vehicle lookups in a small settings object and guards
' closing the control while an APK report is still being entered. The checkbox handler writes into
' the settings object. Its setter raises SettingsChanged only on a real change, and the control
' passes that on through its own _UserSettingsChanged event. The close handlers check the APK tab:
' in multi-APK mode the user may save the pending report with AddMultiAPK, otherwise they must
' confirm discarding it. The remaining handlers pass button clicks to the matching processing
' routines.
Option Explicit On
Option Strict On

Imports DevExpress.XtraEditors
Imports Prinevia.KentekenCard
Imports Prinevia.EasyCore.WinForms
Imports DevExpress.XtraGrid.Views.Grid
Imports Prinevia.Generic
Imports Prinevia.RDW.EventData
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports Prinevia.RDW.TaxatieInvullen.EntityModel
Imports System.Security.Cryptography
Imports Prinevia.RDW.WSRDWProxy
Imports System.Math
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.Utils.Frames

Partial Public Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

#Region "myUserSettings class"

    ''' <summary>
    ''' Holds one flag, which defaults to True, and reports changes to it through SettingsChanged.
    ''' </summary>
    Public Class myUserSettings
        Private m_RaadplegenVoertuigBeknopt As Boolean = True
        Public Event SettingsChanged(ByVal userSettings As myUserSettings)        'Deze event komt pas na de verandering in de Welke doe.
        Public Property RaadplegenVoertuigBeknopt() As Boolean
            Get
                Return m_RaadplegenVoertuigBeknopt
            End Get
            Set(ByVal value As Boolean)
                ' Assigning the current value again does nothing, so a repeated checkbox event
                ' never raises a duplicate notification. The field is updated before the event is
                ' raised, so handlers read the new value.
                If value <> m_RaadplegenVoertuigBeknopt Then
                    m_RaadplegenVoertuigBeknopt = value
                    RaiseEvent SettingsChanged(Me)
                End If
            End Set
        End Property

    End Class
#End Region
    Public Enum LandWeergave As Integer
        Landnaam = 0
        Code2Letters = 1
        Code3Letters = 2
    End Enum

#Region "Form variabelen"
    ''' <summary>
    ''' Signatures for the control's outgoing events, so a host form can receive vehicle data, APK
    ''' and RDW transactions, and settings changes.
    ''' </summary>
    Public Delegate Sub UpdateKentekenGegevensEventHandler(ByVal kenteken As String, ByVal vervaldatumAPK As Date, ByVal melddatumAPK As Date, ByVal meldtijdAPK As Date, ByVal tellerstand As Integer, ByVal chassisnummer As String)
    Public Delegate Sub UpdateKilometerstandEventHandler(ByVal kilometerstand As Integer, ByVal kentekenVerkort As String)
    Public Delegate Sub _GetDefaultVoertuiggegevensEventHandler(ByVal gegevens As CAutoGegevens)
    Public Delegate Sub _RDWTransactieAPKEventHandler(ByVal rdwTransactie As ED_RDWTransactieAPK)
    Public Delegate Sub _RDWTransactieEventHandler(ByVal rdwTransactie As ED_RDWTransactie)
    Public Delegate Sub _UserSettingsChangedEventHandler(ByVal userSettings As myUserSettings)

#End Region

#Region "Property UserSettings"
#End Region

#Region "ALGEMEEN (algemene eigenschappen, procedures, functions, events)"

#Region "Events"

#Region "ucDiensten__CloseUserControl"
    ''' <summary>
    ''' Acts only when the APK tab is active, the APK fields pass CheckAPKFields, and the report
    ''' grid is still empty, meaning a filled-in report has not yet been added.
    ''' </summary>
    Private Sub ucDiensten__CloseUserControl(ByRef control As UcBaseFunctionkeysDevX) Handles Me._CloseUserControl
        If pcDiensten.SelectedTabPage Is tpAPK_Melden Then
            If CheckAPKFields(True) Then
                ' OrElse prevents the cast when DataSource is Nothing. Any non-null DataSource
                ' must be a List(Of PropertyList), or CType throws.
                If gcAPK_Melding.DataSource Is Nothing OrElse (CType(gcAPK_Melding.DataSource, List(Of PropertyList)).Count = 0) Then

                    ' Only in multi-APK mode is the user offered to save. The answer cannot stop
                    ' the close, because this handler has no cancel argument.
                    If AllowMultiAPK Then
                        If EcMsgBox.Show("Er staat nog APK melding klaar. Wilt u deze opslaan?",
                                         MsgBoxStyle.YesNo,
                                         "",
                                         Nothing,
                                         False) = MsgBoxResult.Yes Then
                            AddMultiAPK()
                        End If
                    End If
                End If
            End If

        End If
    End Sub
#End Region

#Region "Opvragen voertuiggegevens"
    Private Sub APKVoertuiggeg_BeknopteLijst_EditValueChanged(sender As Object, e As EventArgs) Handles APKVoertuiggeg_BeknopteLijst.EditValueChanged
        ' Copies the checkbox state into the settings object. The setter filters out unchanged
        ' values, so only a real toggle reaches the host.
        m_UserSettings.RaadplegenVoertuigBeknopt = APKVoertuiggeg_BeknopteLijst.Checked

    End Sub

#End Region

#Region "m_UserSettings_SettingsChanged"
    ''' <summary>
    ''' Relays the same settings instance to the control's subscribers, so a host can react to, or
    ''' store, the new preference.
    ''' </summary>
    Private Sub m_UserSettings_SettingsChanged(userSettings As myUserSettings) Handles m_UserSettings.SettingsChanged
        RaiseEvent _UserSettingsChanged(userSettings)
    End Sub
#End Region


#Region "ucDiensten__AllowClose"
    ''' <summary>
    ''' Uses the same conditions as the close handler. Setting the ByRef allow to False blocks the
    ''' close; leaving it untouched keeps whatever the caller passed in.
    ''' </summary>
    Private Sub ucDiensten__AllowClose(ByRef allow As Boolean) Handles Me._AllowClose
        If pcDiensten.SelectedTabPage Is tpAPK_Melden Then
            If CheckAPKFields(True) Then
                If gcAPK_Melding.DataSource Is Nothing OrElse (CType(gcAPK_Melding.DataSource, List(Of PropertyList)).Count = 0) Then
                    ' Only single-APK mode asks for confirmation here, because multi-APK mode
                    ' offers saving in the close handler instead.
                    If AllowMultiAPK = False Then
                        ' DefaultButton2 makes "No" the default answer, so pressing Enter keeps
                        ' the control open and the data in place.
                        If EcMsgBox.Show($"Er staat nog APK melding klaar.{vbCrLf}Weet u zeker dat u wilt afsluiten?{vbCrLf}{vbCrLf}Als u voor 'ja' kiest worden de gegevens gewist!",
                                         MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2,
                                         "",
                                         Nothing,
                                         False) <> MsgBoxResult.Yes Then
                            allow = False
                        End If
                    End If
                End If
            End If

        End If
    End Sub
#End Region

#Region "ORxInvoerenVerkoop_Verwerk_Click"
    Private Sub ORxInvoerenVerkoop_Verwerk_Click(sender As Object, e As EventArgs) Handles ORxInvoerenVerkoop_Verwerk.Click
        verwerkORxInvoerenVerkoop()

    End Sub
#End Region

#Region "ORxOpvragenOpenstaandeVerkopen_Verwerk_Click"
    Private Sub ORxOpvragenOpenstaandeVerkopen_Verwerk_Click(sender As Object, e As EventArgs) Handles ORxOpvragenOpenstaandeVerkopen_Verwerk.Click

    End Sub
#End Region

#Region "ORxIntrekkenVerkoop_Verwerk_Click"
    Private Sub ORxIntrekkenVerkoop_Verwerk_Click(sender As Object, e As EventArgs) Handles ORxIntrekkenVerkoop_Verwerk.Click
        verwerkORxIntrekkenVerkoop()

    End Sub
#End Region

#Region "ORxOpvragenOpenstaandeAankopen_Verwerk_Click"
    Private Sub ORxOpvragenOpenstaandeAankopen_Verwerk_Click(sender As Object, e As EventArgs) Handles ORxOpvragenOpenstaandeAankopen_Verwerk.Click
    End Sub
#End Region

#Region "ORxOpvragenVoorraadstatus_Verwerk_Click"
    Private Sub ORxOpvragenVoorraadstatus_Verwerk_Click(sender As Object, e As EventArgs) Handles ORxOpvragenVoorraadstatus_Verwerk.Click
        verwerkOpvragenVoorraadstatus()

    End Sub
#End Region

#End Region

#Region "Methodes"

#End Region


#End Region

End Class
