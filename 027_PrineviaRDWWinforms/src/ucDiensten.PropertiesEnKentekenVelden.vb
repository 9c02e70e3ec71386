' Backs the services user control: it exposes settings and a sample address, looks up vehicles and
' inspectors in the application database, and copies the results into the editors of a tab page.
' Controls are matched by searching their upper-cased names for fixed text and walking nested
' containers recursively, so field names set in the designer decide which control gets which
' value. VB6Modus picks the older table layout for every query and also changes how the odometer
' and the active vehicle object are handled. FindKentekendata feeds FillKentekenVelden, which
' updates both m_ActieveAutotgegevens and the controls; ResetKentekenVelden undoes both.
Imports Prinevia.EasyCore.EcGlobalFunctions
Imports Prinevia.EasyCore.WinForms.EasyControls
Imports DevExpress.XtraTab
Imports System.ComponentModel
Imports Prinevia.Generic
Imports Prinevia.EasyCore

Partial Public Class ucDiensten
    Inherits Prinevia.EasyCore.WinForms.UcBaseFunctionkeysDevX

    Public Property TestMode() As Boolean
        Get
            Return m_TestMode
        End Get
        Set(ByVal value As Boolean)
            m_TestMode = value
        End Set
    End Property
    Public ReadOnly Property UserSettings() As myUserSettings
        Get
            Return m_UserSettings
        End Get
    End Property
    Private ReadOnly Property AllowMultiAPK() As Boolean
        Get
            ' Static local: the cutoff comparison runs only on the first read and is cached, so
            ' later reads keep returning that first result even after the clock passes the cutoff.
            Static multiApkAllowed As Boolean? = Nothing

            If Not multiApkAllowed.HasValue Then
                multiApkAllowed = Now < #1/1/2025#
            End If
            Return multiApkAllowed.Value
        End Get
    End Property

    ''' <summary>
    ''' Browsable(False) keeps this property out of the designer's property grid, so it can only be
    ''' assigned in code.
    ''' </summary>
    <Browsable(False)>
  Public Property ExternKentekenZoekScherm As Prinevia.EasyCore.WinForms.IFrmZoekScherm
  Public Property CertificateName() As String
    Get
      Return m_CertificateName
    End Get
    Set(ByVal value As String)
      m_CertificateName = value
    End Set
  End Property

  ''' <summary>
  ''' Each Steekproef_ setter writes into m_AdresSteekproef and then calls SetSteekproefAdresLabel,
  ''' so the shown address follows every single field change.
  ''' </summary>
  Public Property Steekproef_Straat() As String
        Get
            Return m_AdresSteekproef.Straat
        End Get
        Set(ByVal value As String)
            m_AdresSteekproef.Straat = value
      SetSteekproefAdresLabel()
    End Set
  End Property
  Public Property Steekproef_Huisnummer() As String
    Get
      Return m_AdresSteekproef.Huisnummer
    End Get
    Set(ByVal value As String)
      m_AdresSteekproef.Huisnummer = value
      SetSteekproefAdresLabel()
    End Set
  End Property
  Public Property Steekproef_HuisnummerToevoeging() As String
    Get
      Return m_AdresSteekproef.HuisnummerToevoeging
    End Get
    Set(ByVal value As String)
      m_AdresSteekproef.HuisnummerToevoeging = value
      SetSteekproefAdresLabel()
    End Set
  End Property
  Public Property Steekproef_Postcode() As String
    Get
      Return m_AdresSteekproef.Postcode
    End Get
    Set(ByVal value As String)
      ' In VB, comparing a String with Nothing also matches the empty string, so "" goes to the
      ' Else branch unchanged. Other input loses all spaces, e.g. "1234 AB" becomes "1234AB".
      If value <> Nothing Then
        m_AdresSteekproef.Postcode = value.Replace(" ", "")
      Else
        m_AdresSteekproef.Postcode = value
      End If

      SetSteekproefAdresLabel()
    End Set
  End Property
  Public Property Steekproef_Woonplaats() As String
    Get
      Return m_AdresSteekproef.Woonplaats
    End Get
    Set(ByVal value As String)
      m_AdresSteekproef.Woonplaats = value
      SetSteekproefAdresLabel()
    End Set
  End Property
  Public Property Steekproef_Landcode() As String
    Get
      Return m_AdresSteekproef.Landcode.ToString
    End Get
    Set(ByVal value As String)
      ' Null or empty input falls back to "NL". Unlike the other address setters, this one does
      ' not refresh the address label.
      If String.IsNullOrEmpty(value) Then
        m_AdresSteekproef.Landcode = "NL"
      Else
        m_AdresSteekproef.Landcode = value
      End If
    End Set
  End Property

  <Browsable(False)> _
  Public Property ConnectionString() As String
    Get
      Return m_ConnectionString
    End Get
    Set(ByVal value As String)
      ' Empty or Nothing input is ignored and the previous connection string is kept. A real value
      ' is also passed on to the multi-APK bar, so both use the same database.
      If value <> "" Then
        m_ConnectionString = value

        UcMultiAPKBar1.ConnectionString = m_ConnectionString
      End If
    End Set
  End Property

    Public Property PathTempFiles() As String
        Get
            Return m_PathTempFiles
        End Get
        Set(ByVal value As String)
            m_PathTempFiles = value
        End Set
    End Property


    ''' <summary>
    ''' Switches every query in this control between the older table layout (Klant, Gebruikers) and
    ''' the newer one (Relaties/RelKlanten, OptieGebruikers). It also changes how the odometer field
    ''' and the active vehicle object are filled and reset.
    ''' </summary>
    <Browsable(False)> _
    Public Property VB6Modus() As Boolean
        Get
            Return m_vB6Modus
        End Get
        Set(ByVal value As Boolean)
            m_vB6Modus = value
        End Set
    End Property

    Public Property ActieveAutoGegevens() As CAutoGegevens
        Get
            Return m_ActieveAutotgegevens
        End Get
        Set(ByVal value As CAutoGegevens)
            m_ActieveAutotgegevens = value
        End Set
    End Property

  Public Sub FunctionKeyPressed(ByVal keycode As System.Windows.Forms.Keys)
    ' Passes the key on to the function key strip, which decides whether the key maps to an
    ' action.
    UcFunctieToetsen.CheckFunctietoets(keycode, True)
  End Sub


  ''' <summary>
  ''' Kenteken is ByRef, so the caller gets the normalized plate back: "AB-12 CD " becomes "AB12CD".
  ''' Returns True only when a row was found and the fields were filled; with no match, the controls
  ''' and m_ActieveAutotgegevens are left untouched.
  ''' </summary>
  Private Function FindKentekendata(ByRef Kenteken As String, Optional tabPage As Global.DevExpress.XtraTab.XtraTabPage = Nothing) As Boolean
        Dim found As Boolean = False
        Kenteken = Kenteken.Replace("-", "").Replace(" ", "").Trim
        'Daar we voortaan mogen vermoeden dat we de juiste kentekendata gebruiken halen we die nu uit de,
        'toepassingsdatabase
        Dim sSql As String = ""
        If VB6Modus Then
            ' The older layout has no teller type, registration date or data-sharing flag, so
            ' constants fill those columns and the reading code below can treat both layouts the
            ' same. It has no Voertuigsoort column, which is why that column is read only outside
            ' VB6Modus.
            sSql = "SELECT
              ISNULL(Klant.kl_Naam, '(niet gevonden)') AS EigenaarNaam,
              0 AS GeenExterneDataVersturen,
              Kenteken.ken_KentekenVerkort AS Kenteken,
              Kenteken.ken_Chasisnr AS Chassisnr,
              Kenteken.ken_Brandstof AS Brandstof,
              NULL AS TellerRegistratieDatum,
              'K' AS TellerSoort, 
              Kenteken.ken_RDW_kode AS Meldcode,
              Kenteken.ken_Automerk AS Merk,
              Kenteken.ken_Autotype AS Type,
              Kenteken.ken_Kilometerstand AS Kilometerstand,
              kenteken.ken_Documentnr AS kentekencardnr,
              kenteken.ken_TenaamstellingsCode1 AS kentekencardcode1,
              kenteken.ken_TenaamstellingsCode2 AS kentekencardcode2,
              ken_Datum_afg_deel1 AS EersteToelating
            FROM         Kenteken LEFT OUTER JOIN
              Klant ON Kenteken.ken_Eigenaar = Klant.kl_Klantnr
            WHERE     Kenteken.ken_KentekenVerkort = @kenteken"
        Else
            ' Owner and driver flags are combined with a bitwise OR. ISNULL turns each NULL flag
            ' into 0, so the Boolean read further down never sees DBNull.
            sSql = "
        SELECT
	        ISNULL(Relaties.rel_Naam, '(niet gevonden)') AS EigenaarNaam,
			    ISNULL(RelKlanten.kla_GeenExterneDataVersturen, 0) | ISNULL(RelKlanten_Bestuurder.kla_GeenExterneDataVersturen, 0) AS GeenExterneDataVersturen,
	        Kenteken.ken_Kenteken AS Kenteken,
	        Kenteken.ken_Chasisnr AS Chassisnr,
	        Kenteken.ken_Brandstof1 AS Brandstof, -- Brandstof is nu Brandstof1 en Brandstof2
	        Kenteken.ken_RDW_kode AS Meldcode,
	        Kenteken.ken_Automerk AS Merk,
	        Kenteken.ken_Autotype AS Type,
          Kenteken.ken_Voertuigsoort AS Voertuigsoort,
	        Kenteken.ken_Tellerstand AS Kilometerstand, -- Kilometerstand is Tellerstand
          Kenteken.ken_TellerSoort AS TellerSoort,
          Kenteken.ken_TellerRegistratieDatum AS TellerRegistratieDatum,
	        kenteken.ken_Documentnr AS kentekencardnr,
	        kenteken.ken_TenaamstellingsCode1 AS kentekencardcode1,
	        kenteken.ken_TenaamstellingsCode2 AS kentekencardcode2,
          kenteken.ken_DatumEersteToelating AS EersteToelating
        FROM Kenteken
        LEFT OUTER JOIN RelKlanten
	        ON Kenteken.ken_Eigenaar = RelKlanten.kla_Klantnr
	      LEFT OUTER JOIN RelKlanten AS RelKlanten_Bestuurder
		      ON Kenteken.ken_Bestuurder = RelKlanten_Bestuurder.kla_Klantnr
        LEFT OUTER JOIN Relaties
	        ON RelKlanten.kla_Relatienr = Relaties.rel_InternRelatienr
        WHERE Kenteken.ken_Kenteken = @kenteken
      "


        End If

        ' The plate is passed as a parameter and never concatenated into the SQL text. Only the
        ' first matching row is used.
        Dim sqlCmd As New Prinevia.QuickORM.ExtSqlCommand(sSql, False, m_ConnectionString)
        sqlCmd.AddSqlParameter("kenteken", Kenteken)

    Dim dr As DataRow = sqlCmd.GetFirstDataRow

    If Not dr Is Nothing Then
      'Actieve auto gevonden. Vellen vullen
      Dim brandstofcode As RDW_Brandstofcode
      Try
        ' An unknown or empty fuel code makes Enum.Parse throw, and the code then falls back to B
        ' so the lookup still fills the fields.
        brandstofcode = [Enum].Parse(GetType(RDW_Brandstofcode), dr("Brandstof").ToString)
      Catch ex As Exception
        brandstofcode = RDW_Brandstofcode.B
      End Try

      'Chassisnr of zoveel mogelijk chassisnr
      Dim chassisnr As String = ""
      Dim meldcode As String = ""
      If Not (dr("Chassisnr") Is DBNull.Value) Then chassisnr = dr("Chassisnr").ToString.Trim()
      ' A chassis number shorter than 4 characters is replaced by the meldcode, but only when that
      ' meldcode is exactly 4 characters. Example: chassis "" with meldcode "1234" gives "1234";
      ' with meldcode "123" it gives "".
      If chassisnr.Length < 4 Then
        meldcode = dr("Meldcode").ToString.Trim()
        If meldcode.Length <> 4 Then meldcode = ""
        chassisnr = meldcode
      End If

            Dim voertuigsoort As ApkGebrekVoertuigsoort = ApkGebrekVoertuigsoort.Personenauto
            If Not VB6Modus Then

                ' A space is appended before Substring(0, 1), so an empty value gives " " instead
                ' of throwing. A DBNull becomes "P" through the FixDBNullString default.
                voertuigsoort = New ApkGebrekVoertuigsoort((MainLib.FixDBNullString(dr("Voertuigsoort"), "P") + " ").Substring(0, 1))

            End If

            ' Bij een tellerregistratiedatum leidend, anders Nothing
            Dim tellerRegistratieDatum As Nullable(Of Date)
            If Not IsDBNull(dr("TellerRegistratieDatum")) Then
          tellerRegistratieDatum = dr("TellerRegistratieDatum")
        End If

            ' TellerSoort is never NULL in the VB6 query, because there it is the constant 'K'.
            Dim rdwEenheid = Diensten.TellerstandEenheidToRDWEenheid(dr("TellerSoort"))

            ' Direct Boolean conversion works because both queries return a number here: the
            ' constant 0, or the ISNULL-guarded OR.
            Dim noDataSharing As Boolean = dr("GeenExterneDataVersturen")


      'Toelatingsdatum 1 (Eerste toelating in land)
      Dim eersteToelating As Date = New Date(1980, 1, 1) 'RDW wil geen lege datum op vaste velden. Kies een bool. Waarde.
      If Not IsDBNull(dr("EersteToelating")) Then
        eersteToelating = CType(dr("EersteToelating"), Date)
      End If

            ' Without an explicit page, the fields on the currently selected tab are filled.
            If tabPage Is Nothing Then
                tabPage = pcDiensten.SelectedTabPage
            End If
            ' The light/heavy indication is always passed as 0 from here, because neither query
            ' selects a weight class.
            Call FillKentekenVelden(tabPage, dr("Kenteken").ToString, chassisnr, brandstofcode, _
                                     ToInt(dr("Kilometerstand"), 0), rdwEenheid, dr("kentekencardnr").ToString, dr("kentekencardcode1").ToString, dr("kentekencardcode2").ToString, _
                                     dr("Merk").ToString, dr("Type").ToString, dr("EigenaarNaam").ToString, voertuigsoort, tellerRegistratieDatum, 0, eersteToelating, noDataSharing)


      found = True
    End If
    Return found
  End Function
    Private Sub FillRedenNietUitlezenVerbruik(ctrl As LookUpEdit, redenNietUitlezenVerbruik As RDW_RedenNietUitlezenVerbruik)

        ctrl.EditValue = redenNietUitlezenVerbruik

    End Sub
    ''' <summary>
    ''' Convenience overload that reads the reason from the vehicle object and sets it as the
    ''' lookup's EditValue.
    ''' </summary>
    Private Sub FillRedenNietUitlezenVerbruik(ctrl As LookUpEdit, autotgegevens As CAutoGegevens)

        FillRedenNietUitlezenVerbruik(ctrl, autotgegevens.RedenNietUitlezenVerbruik)

    End Sub
    ''' <summary>
    ''' Updates the active vehicle object first and then walks parent and its child containers,
    ''' filling each recognised editor. It is called recursively with the same arguments for every
    ''' control that has children.
    ''' </summary>
    Private Sub FillKentekenVelden(ByRef parent As Control, ByVal kentekenVerkort As String, ByVal chassisnr As String, ByVal brandstofcode As RDW_Brandstofcode, _
                                     ByVal tellerstand As Integer, tellersoort As RDW_TellerstandEenheid, ByVal kentekencarddocumentnr As String, ByVal kentekencarddeel1 As String, ByVal kentekencarddeel2 As String, _
                                     Optional merk As String = "", Optional type As String = "", Optional ByVal eigenaarNaam As String = "", _
                                     Optional ByVal voertuigsoort As ApkGebrekVoertuigsoort = Nothing, Optional tellerRegistratieDatum As Nullable(Of Date) = Nothing, _
                                     Optional ByVal indicatieLichtZwaar As RDW_IndicatieLichtZwaar = RDW_IndicatieLichtZwaar.Licht, Optional ByVal eersteToelating As Date = Nothing, Optional noDataSharing As Boolean = False)

        m_ActieveAutotgegevens.Brandstofcode = brandstofcode
        m_ActieveAutotgegevens.DatumEersteToelating = eersteToelating
        m_ActieveAutotgegevens.Gewichtsklasse = indicatieLichtZwaar
        m_ActieveAutotgegevens.Kenteken = kentekenVerkort
        m_ActieveAutotgegevens.Tellersoort = tellersoort
        m_ActieveAutotgegevens.Tellerstand = tellerstand
        ' Voertuigsoort is stored before the Nothing default below, so the object can hold Nothing
        ' while the lookup editor shows Personenauto.
        m_ActieveAutotgegevens.Voertuigsoort = voertuigsoort
        m_ActieveAutotgegevens.NoDataSharing = noDataSharing

        If voertuigsoort Is Nothing Then
            voertuigsoort = ApkGebrekVoertuigsoort.Personenauto
        End If

    For Each ac As Control In parent.Controls
      'Velden vullen gevonden auto
      If TypeOf (ac) Is TextEdit Then
        ' Order matters: "KENTEKENCARDNR" and the card code names also contain "KENTEKEN". If the
        ' plain KENTEKEN test came first, the card fields would get the plate.
        If ac.Name.ToUpper.IndexOf("KENTEKENCARDNR") >= 0 Then
          ac.Text = kentekencarddocumentnr
        ElseIf ac.Name.ToUpper.IndexOf("KENTEKENCARDCODE1") >= 0 Then
          ac.Text = kentekencarddeel1
        ElseIf ac.Name.ToUpper.IndexOf("KENTEKENCARDCODE2") >= 0 Then
          ac.Text = kentekencarddeel2
        ElseIf ac.Name.ToUpper.IndexOf("KENTEKEN") >= 0 Then
          ac.Text = kentekenVerkort
        ElseIf ac.Name.ToUpper.IndexOf("CHASSIS") >= 0 Then
          ac.Text = chassisnr
        ElseIf ac.Name.ToUpper.IndexOf("MELDCODE") >= 0 Then
          ' The meldcode is derived from the chassis number only when at least 4 characters are
          ' available. Otherwise the field keeps its current text.
          If chassisnr.Length >= 4 Then
            ac.Text = ChassisnrToMeldcode(chassisnr)
          End If
                ElseIf ac.Name.ToUpper.IndexOf("TELLERSTAND") >= 0 Then
                    ' In VB6Modus the odometer text is overwritten only when
                    ' m_KentekenChangedReplaceTellerstand is set. The flag is then cleared, so
                    ' only the first odometer field found in the traversal is replaced. Otherwise
                    ' SetTeller stores the reading, unit and registration date on the vehicle
                    ' object, and the text is not set here.
                    If VB6Modus OrElse m_ActieveAutotgegevens Is Nothing Then
                        If m_KentekenChangedReplaceTellerstand Then
                            ac.Text = tellerstand.ToString
                        End If
                        m_KentekenChangedReplaceTellerstand = False
                    Else
                        m_ActieveAutotgegevens.SetTeller(tellerstand, tellersoort, tellerRegistratieDatum)
                    End If
        End If
      ElseIf TypeOf (ac) Is LookUpEdit Then
        Dim lk As LookUpEdit = CType(ac, LookUpEdit)
        If lk.Name.ToUpper.IndexOf("BRANDSTOF") >= 0 Then
                    lk.EditValue = brandstofcode

                ElseIf lk.Name.ToUpper.IndexOf("SOORTVOERTUIG") >= 0 Then
                    lk.EditValue = voertuigsoort

                ElseIf lk.Name.ToUpper.IndexOf("REDENNIETUITLEZENVERBRUIK") >= 0 Then
                    FillRedenNietUitlezenVerbruik(lk, m_ActieveAutotgegevens)
                End If
            ElseIf TypeOf ac Is LabelControl Then
        If ac.Name.ToUpper.IndexOf("LBLEIGENAAR") >= 0 Then
          ' Labels are only overwritten with non-empty values, so an empty merk, type or owner
          ' keeps the label's existing text.
          If eigenaarNaam <> "" Then
            ac.Text = eigenaarNaam
          End If
        ElseIf ac.Name.ToUpper.IndexOf("LBLMERK") >= 0 Then
          If merk <> "" Then
            ac.Text = merk
          End If
        ElseIf ac.Name.ToUpper.IndexOf("LBLTYPE") >= 0 Then
          If type <> "" Then
            ac.Text = type
          End If
        End If
      End If
      If ac.HasChildren Then
        Call FillKentekenVelden(ac, kentekenVerkort, chassisnr, brandstofcode, tellerstand, tellersoort, _
                                     kentekencarddocumentnr, kentekencarddeel1, kentekencarddeel2, merk, type, _
                                     eigenaarNaam, voertuigsoort, tellerRegistratieDatum, indicatieLichtZwaar, eersteToelating, noDataSharing)
      End If
    Next
  End Sub
  ''' <summary>
  ''' Mirrors FillKentekenVelden with the same name-order rules, but resets controls to their
  ''' defaults instead. leaveKenteken keeps only the plate editor; the card number and card code
  ''' fields are still cleared.
  ''' </summary>
  Private Sub ResetKentekenVelden(ByRef parent As Control, Optional ByVal leaveKenteken As Boolean = False, Optional ByVal isRecursive As Boolean = False)
        'Alle waarden leegmaken
        For Each ac As Control In parent.Controls
            If TypeOf (ac) Is TextEdit Then
                If ac.Name.ToUpper.IndexOf("KENTEKENCARDNR") >= 0 Then
                    CType(ac, TextEdit).SetDefault()
                ElseIf ac.Name.ToUpper.IndexOf("KENTEKENCARDCODE1") >= 0 Then
                    CType(ac, TextEdit).SetDefault()
                ElseIf ac.Name.ToUpper.IndexOf("KENTEKENCARDCODE2") >= 0 Then
                    CType(ac, TextEdit).SetDefault()
                ElseIf Not leaveKenteken AndAlso ac.Name.ToUpper.IndexOf("KENTEKEN") >= 0 Then
                    CType(ac, TextEdit).SetDefault()
                ElseIf ac.Name.ToUpper.IndexOf("CHASSIS") >= 0 Then
                    CType(ac, TextEdit).SetDefault()
                ElseIf ac.Name.ToUpper.IndexOf("MELDCODE") >= 0 Then
                    CType(ac, TextEdit).SetDefault()
                ElseIf ac.Name.ToUpper.IndexOf("TELLERSTAND") >= 0 Then
                    CType(ac, TextEdit).SetDefault()
                    ' After clearing the odometer, the highlight is refreshed with Nothing, so any
                    ' earlier odometer highlighting on the active vehicle is updated for the
                    ' emptied field.
                    HighiliteTellerstand(m_ActieveAutotgegevens, Nothing)
                ElseIf ac.Name.ToUpper.IndexOf("LAMINEERCODE") >= 0 Then
                    CType(ac, TextEdit).SetDefault()
                End If
            ElseIf TypeOf ac Is LookUpEdit Then
                If ac.Name.ToUpper.IndexOf("BRANDSTOF") >= 0 Then
                    CType(ac, LookUpEdit).SetDefault()
                End If
                If ac.Name.ToUpper.IndexOf("REDENNIETUITLEZENVERBRUIK") >= 0 Then
                    CType(ac, LookUpEdit).SetDefault()
                End If
            ElseIf TypeOf ac Is LabelControl Then
                If ac.Name.ToUpper.IndexOf("LBLEIGENAAR") >= 0 Then
                    CType(ac, LabelControl).SetDefault()
                ElseIf ac.Name.ToUpper.IndexOf("LBLMERK") >= 0 Then
                    CType(ac, LabelControl).SetDefault()
                ElseIf ac.Name.ToUpper.IndexOf("LBLTYPE") >= 0 Then
                    CType(ac, LabelControl).SetDefault()
                End If
            End If
            If ac.HasChildren Then
                Call ResetKentekenVelden(ac, leaveKenteken, True)
            End If
        Next
        ' The vehicle object is reset once, after the top-level traversal, and never in VB6Modus.
        ' isRecursive stops each nested container from repeating this step.
        If VB6Modus OrElse isRecursive Then Return
        ' When the plate is kept, only the data tied to the previous lookup is cleared and the
        ' counter goes back to kilometers at 0. Otherwise the whole object is cleared.
        If leaveKenteken Then
            m_ActieveAutotgegevens.Meldcode = ""
            m_ActieveAutotgegevens.Tellersoort = CAutoGegevens.ETellersoorten.Kilometers
            m_ActieveAutotgegevens.Tellerstand = 0
            m_ActieveAutotgegevens.Chassisnr = ""
            m_ActieveAutotgegevens.Duplicaatcode = ""

        Else
            m_ActieveAutotgegevens.Clear()
        End If


    End Sub

    ''' <summary>
    ''' keurmeesternr is ByRef but is only read. Only users flagged as keurmeester match. Returns
    ''' True and fills the selected tab when a row is found.
    ''' </summary>
    Private Function FindKeurmeester(ByRef keurmeesternr As Integer) As Boolean
    Dim found As Boolean = False
    'In de applicatiedatabase zoeken naar Keuremeester met het opgegeven keuermeesternummer
    Dim sqlCmd As QuickORM.ExtSqlCommand
    If VB6Modus Then
      sqlCmd = New QuickORM.ExtSqlCommand("SELECT  gebr_UserId, gebr_Naam, gebr_VolledigeNaam, gebr_Pasnummer, gebr_Keurmeesternaam " & _
                                                    "FROM Gebruikers WHERE (gebr_Keurmeester=1) AND (gebr_UserId = @id)", False, m_ConnectionString)
    Else
      ' The newer table's columns are aliased to the older names, so the single row-reading line
      ' below works for both layouts.
      sqlCmd = New QuickORM.ExtSqlCommand("SELECT  gebr_UserId, gebr_Naam, gebr_NaamVolledig AS gebr_VolledigeNaam, gebr_KeurmeesterPasnummer AS gebr_Pasnummer, gebr_NaamVolledig AS gebr_Keurmeesternaam " & _
                                                  "FROM OptieGebruikers WHERE (gebr_Keurmeester=1) AND (gebr_UserId = @id)", False, m_ConnectionString)

    End If
    sqlCmd.AddSqlParameter("@id", keurmeesternr)
    Dim dr As DataRow = sqlCmd.GetFirstDataRow()
    If Not dr Is Nothing Then
      ' "gebr_pasnummer" still finds the gebr_Pasnummer column, because DataRow name lookup falls
      ' back to a case-insensitive match.
      Call FillKeurmeesterVelden(pcDiensten.SelectedTabPage, ToInt(dr("gebr_UserId"), 0), dr("gebr_Naam").ToString, dr("gebr_pasnummer").ToString)
      found = True
    End If
    Return found
  End Function

  ''' <summary>
  ''' Fills the inspector's pass number, number and name label by name match, recursing into nested
  ''' containers.
  ''' </summary>
  Private Sub FillKeurmeesterVelden(ByRef parent As Control, ByVal keurmeesternr As Integer, ByVal keurmeesternaam As String, ByVal pasnr As String)
    For Each ac As Control In parent.Controls
      'Velden vullen gevonden keuremeester
      If TypeOf (ac) Is TextEdit Then
        If ac.Name.ToUpper.IndexOf("PASNUMMER") >= 0 Then
          ac.Text = pasnr
        ElseIf ac.Name.ToUpper.IndexOf("KEURMEESTERNR") >= 0 Then
          ' The Integer is turned into its text form by implicit conversion on assignment to Text.
          ac.Text = keurmeesternr
        End If
      ElseIf TypeOf ac Is LabelControl Then
        If ac.Name.ToUpper.IndexOf("LBLKEURMEESTER") >= 0 Then
          ac.Text = keurmeesternaam
        End If
      End If
      If ac.HasChildren Then
        Call FillKeurmeesterVelden(ac, keurmeesternr, keurmeesternaam, pasnr)
      End If
    Next
  End Sub
  ''' <summary>
  ''' leavePasnummer keeps the pass number the user may just have typed, while the inspector number
  ''' and name label are still reset. The flag is passed on unchanged into nested containers.
  ''' </summary>
  Private Sub ResetKeurmeesterVelden(ByRef parent As Control, Optional ByVal leavePasnummer As Boolean = False)
    'Alle waarden leegmaken
    For Each ac As Control In parent.Controls
      If TypeOf (ac) Is TextEdit Then
        If Not leavePasnummer AndAlso ac.Name.ToUpper.IndexOf("PASNUMMER") >= 0 Then
          CType(ac, TextEdit).SetDefault()
        ElseIf ac.Name.ToUpper.IndexOf("KEURMEESTERNR") >= 0 Then
          CType(ac, TextEdit).SetDefault()
        End If
      ElseIf TypeOf ac Is LabelControl Then
        If ac.Name.ToUpper.IndexOf("LBLKEURMEESTER") >= 0 Then
          CType(ac, LabelControl).SetDefault()
        End If
      End If
      If ac.HasChildren Then
        Call ResetKeurmeesterVelden(ac, leavePasnummer)
      End If
    Next
  End Sub

End Class
