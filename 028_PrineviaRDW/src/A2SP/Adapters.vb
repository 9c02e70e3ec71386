Namespace A2SP.APK
    Partial Public Class Backend_ApkService

        ''' <summary>
        ''' Maps the EKIAPK request onto the five-argument overload. TransactieCodeErkenning goes
        ''' through CInt, which throws on empty or non-numeric text.
        ''' </summary>
        Public Function bevestigSteekproef(aanvraag As dataEKIAPK_BevestigenSteekproef.aanvraagClass) As Backend_Apk_Result_BevestigSteekproef
            Return bevestigSteekproef(aanvraag.RDCNummer, "", "", "", CInt(aanvraag.TransactieCodeErkenning))
        End Function

        ''' <summary>
        ''' Called by the A2SP branch of dienstEKIAPK_MeldingAfkeuringAPK. It reorders its arguments
        ''' into the positional order of opvoerenAfkeur, with kenteken fifth and kinummer eleventh.
        ''' </summary>
        Public Function apkOpvoerenAfkeur(kinummer As String, soortMelding As String, kenteken As String, meldcode As String, teller As Cls_Backend_DataTypes_Rdw_Teller,
                                          pasnummerKeurmeester As String, redenAfwijkObfcm As String, gebreken As Cls_Backend_DataTypes_Rdw_Gebrek(), erkenning As String) As Backend_Apk_Result_OpvoerenAfkeur
            ' CInt on pasnummerKeurmeester throws on empty or non-numeric text. In the caller that
            ' exception lands in its Catch and becomes a DienstOpvraag error.
            Return opvoerenAfkeur("", "", "", "", kenteken, meldcode, teller, erkenning, CInt(pasnummerKeurmeester), "", kinummer, "", gebreken, redenAfwijkObfcm)
        End Function

        Public Function opvoerenGoedkeuring(gebruikersnaam As String, pwd As String, transactiecode As String, klantId As String, kinummer As String, pasnummerKeurmeester As String,
                                            kenteken As String, meldCode As String, tellerstand As Cls_Backend_DataTypes_Rdw_Teller, statuscusumstand As String, gebreken As Cls_Backend_DataTypes_Rdw_Gebrek(),
                                            steekproef As Boolean, steekproefKeuze As String, geringdAantal As Integer, onderzochtAantal As Integer, geletterdLicht As String, protocol As String,
                                            soortVoertuig As String, redenNietUitlezen As String) As Backend_Apk_Result_OpvoerenGoedkeur
            ' Passes transactiecode first and the credentials second and third, ahead of the
            ' vehicle data. The card number is converted with CInt, as in apkOpvoerenAfkeur.
            Return opvoerenGoedkeur(transactiecode, gebruikersnaam, pwd, "", kenteken, meldCode, tellerstand, soortVoertuig, CInt(pasnummerKeurmeester), "", kinummer, "", gebreken, redenNietUitlezen)
        End Function

        Public Function opvragenfkeur(rdcNummer As String, erkenning As String, kenteken As String) As Backend_Apk_Result_OpvragenAfkeur
            ' Only rdcNummer, kenteken and erkenning are passed. Every other slot goes as an empty
            ' string.
            Return opvragenAfkeur(rdcNummer, "", "", "", kenteken, erkenning, "")
        End Function

        Public Function opvragenMeldingGoedkeuring(gebruiker As String, wachtwoord As String, referentie As String) As Backend_Apk_Result_OpvragenGoedkeur
            ' The reference leads, followed by the credentials. The remaining four slots are empty
            ' strings.
            Return opvragenGoedkeur(referentie, gebruiker, wachtwoord, "", "", "", "")
        End Function

        Public Function Backend_Apk_OpvragenGebrekenlijst_Dtm(kinummer As String, rdcNummer As String, datum As String, tijd As String) As Backend_Apk_Result_OpvragenGebrekenlijst
            ' Date and time are joined with one space, so datum "A" and tijd "B" give "A B". An
            ' empty tijd leaves a trailing space.
            Return opvragenGebrekenlijst(rdcNummer, "", "", "", datum & " " & tijd)
        End Function

        Public Function Backend_Apk_OpvragenGebrekenlijst(gebruiker As String, wachtwoord As String) As Backend_Apk_Result_OpvragenGebrekenlijst
            ' Same service as the date variant, but with the credentials in the second and third
            ' slots and an empty rdcNummer and date-time.
            Return opvragenGebrekenlijst("", gebruiker, wachtwoord, "", "")
        End Function

        Public Function OpdrachtWijzigenKeurmeester(pasnummer As String, woonplaats As String, postcode As String, huisnummerToevoeging As String, locatie As String,
                                                    huisnummer As String, straat As String) As Backend_Apk_Result_WijzigenKeurmeesterGegevens
            ' wijzigenKeurmeesterGegevens receives the card number as an Integer via CInt and
            ' empty strings in every other slot.
            Return wijzigenKeurmeesterGegevens("", "", "", "", CInt(pasnummer), "", "", "")
        End Function

        Public Function OpdrachtWijzigenPincode(pasnummer As String, pincodeNieuw As String) As Backend_Apk_Result_WijzigenKeurmeesterPincode
            ' The new PIN goes last. The card number is converted with CInt, which throws on
            ' non-numeric text.
            Return wijzigenKeurmeesterPincode("", "", "", "", CInt(pasnummer), "", pincodeNieuw)
        End Function

        Public Function opvragenKeurmeesterGegevens(aanvraag As dataEKIAPK_opvragenKeurmeester.aanvraagClass) As Backend_Apk_Result_OpvragenKeurmeesterGegevens
            ' The card number is converted with CInt. The final argument is always True.
            Return opvragenKeurmeesterGegevens(aanvraag.RDCNummer, "", "", "", CInt(aanvraag.PasnummerKeurmeester), aanvraag.PincodeKeurmeester, True)
        End Function

        Public Function opvragenKeuringsinstantieGegevens(keuringsinstantieNummer As String) As Backend_Apk_Result_OpvragenKeuringsinstantieGegevens
            ' Only the inspection body number is forwarded, after four empty slots.
            Return opvragenKeuringsinstantieGegevens("", "", "", "", keuringsinstantieNummer)
        End Function

        Public Function aanvraagRapport(kenteken As String, transactiecode As String, erkenning As String) As Backend_Apk_Result_AanvraagRapport
            ' transactiecode leads, ahead of kenteken and erkenning.
            Return aanvraagRapport(transactiecode, "", "", "", kenteken, erkenning, "")
        End Function
    End Class
End Namespace

Namespace A2SP.RV
    Partial Public Class Backend_RvService
        Public Function Backend_Rv_RaadpleegVoertuig(aanvraag As dataEKIAPK_OpvragenTechnischeGegevensTbvKeuringsinstantie.aanvraagClass) As Backend_Rv_Result_RaadpleegVoertuig
            ' Forwards RDCNummer, Kenteken, Meldcode and KINummerMelding from the request
            ' unchanged.
            Return raadpleegVoertuig(aanvraag.RDCNummer, "", "", "", aanvraag.Kenteken, aanvraag.Meldcode, aanvraag.KINummerMelding)
        End Function
    End Class
End Namespace

Namespace A2SP.OKR
    Partial Public Class Backend_TellerstandService
        Public Function Backend_Tellerstand_Registreren(gebruiker As String, wachtwoord As String, bedrijfsnummer As String, kvkNummer As String, datumTijd As Date,
                                                        teller As Cls_Backend_DataTypes_Rdw_TellerSimpel, kentekenFormaat As String, kenteken As String) As Backend_Tellerstand_Result_Registreren
            ' bedrijfsnummer goes through CInt. The source argument is the enum member's name, so
            ' it is always the text "ROB".
            Return registreren("", gebruiker, wachtwoord, "", CInt(bedrijfsnummer), kvkNummer, kenteken, RDW_OKRBroncode.ROB.ToString, teller)
        End Function
    End Class
End Namespace

Namespace A2SP.ORAD
    Partial Public Class Backend_OradService
        Public Function opvoeren(teller As Cls_Backend_DataTypes_Rdw_Teller, meldcode As String, duplicaatcode As String, controleletter As String, kenteken As String,
                                 kentekendocumentnummer As String, tenaamstellingscode1 As String, tenaamstellingscode2 As String, aantalkentekenplateningeleverd As Integer) As Backend_Orad_Result_Opvoeren
            ' Five empty slots precede kenteken. The plate count is already an Integer and needs
            ' no conversion.
            Return opvoeren("", "", "", "", "", kenteken, meldcode, duplicaatcode, controleletter, aantalkentekenplateningeleverd, teller, kentekendocumentnummer, tenaamstellingscode1, tenaamstellingscode2)
        End Function
    End Class
End Namespace

Namespace A2SP.EDD
    ''' <summary>
    ''' Bundles the three structured values the EDD call needs, so the adapter below takes one
    ''' argument.
    ''' </summary>
    Public Class Cls_Backend_Input_Edd_OpgaveKentekenUitvoerverklaring
        Public Property kenteken As Cls_Backend_DataTypes_Rdw_Kentekengegevens
        Public Property teller As Cls_Backend_DataTypes_Rdw_Teller
        Public Property statusVoertuigToegevoegdeGegevens As Cls_Backend_DataTypes_Rdw_StatusVoertuigToegevoegdeGegevens
    End Class

    Partial Public Class Backend_EdService
        Public Function opgaveKentekenUitvoerverklaring(invoer As Cls_Backend_Input_Edd_OpgaveKentekenUitvoerverklaring) As Backend_Ed_Result_OpgaveKentekenUitvoerverklaring
            ' Unpacks the bundle after five empty slots. A Nothing invoer throws before any call
            ' is made.
            Return opgaveKentekenUitvoerverklaring("", "", "", "", "", invoer.kenteken, invoer.teller, invoer.statusVoertuigToegevoegdeGegevens)
        End Function
    End Class
End Namespace

Namespace A2SP.OREH
    Partial Public Class Backend_OrehService
        Public Function Incoming_OREH_Opvoeren(gebruiker As String, wachtwoord As String, achternaam As String, voornaam As String, tussenvoegsels As String, straat As String,
                                               huisnummer As String, huisnummerToevoeging As String, postcode As String, woonplaats As String, landcode As String, geboortedatum As Date,
                                               legitimatieHerkomst As String, legitimatieSoort As String, legitimatieNummer As String, legitimatiePlaats As String, legitimatieDatum As Date,
                                               kentekenkaart As Boolean, teller As Cls_Backend_DataTypes_Rdw_Teller, meldcode As String, kenteken As String,
                                               tenaamstellingscode1 As String, tenaamstellingscode2 As String, lamineercode1 As String, lamineercode2 As String) As Backend_Oreh_Result_Opvoeren
            ' Empty or Nothing parts are skipped, so no double spaces appear. "A", "", "B" gives
            ' "A B", and "A", "van", "B" gives "A van B".
            Dim naam = String.Join(" ", {voornaam, tussenvoegsels, achternaam}.Where(Function(d) Not String.IsNullOrEmpty(d)))
            ' huisnummer is converted with CInt, so a value such as "12a" throws. Any suffix
            ' belongs in huisnummerToevoeging.
            Return opvoeren("", gebruiker, wachtwoord, "", kenteken, meldcode, tenaamstellingscode1, tenaamstellingscode2, kentekenkaart, "", teller, legitimatieSoort, legitimatieNummer,
                            legitimatieHerkomst, naam, straat, CInt(huisnummer), huisnummerToevoeging, postcode, woonplaats, landcode, lamineercode1, lamineercode2)
        End Function
    End Class
End Namespace

Namespace A2SP.ORV
    Partial Public Class Backend_OrvService
        Public Function Backend_Orv_Opvoeren_Voertuig_Op_Tellerstand(teller As Cls_Backend_DataTypes_Rdw_Teller, gebruiker As String, wachtwoord As String, certificaatId As String,
                                                                     kenteken As String, meldcode As String, duplicaatcode As String, controleletter As String, kentekendocumentnummer As String,
                                                                     tenaamstellingscode1 As String, tenaamstellingscode2 As String, wachtOpKeurenAccepteren As Boolean,
                                                                     kentekenkaart As Boolean, tellerrapportGewenst As Boolean) As Backend_Orv_Result_Opvoeren
            ' The fifth slot is always 0 and the slot after teller is always True. The caller's
            ' flags follow in their fixed positions.
            Return opvoeren("", gebruiker, wachtwoord, certificaatId, 0, kenteken, meldcode, duplicaatcode, controleletter, kentekendocumentnummer, tenaamstellingscode1, tenaamstellingscode2,
                            kentekenkaart, teller, True, wachtOpKeurenAccepteren, tellerrapportGewenst)
        End Function
    End Class
End Namespace

Namespace A2SP.DVS
    Partial Public Class Backend_RijbewijsValidatieService
        Public Function RijbewijsValideren(aanvraag As dataDVS.aanvraagClass) As Backend_RijbewijsValidatie_Result_Controleren
            ' The birth date is sent as eight digits, year first, via the "yyyyMMdd" format. The
            ' licence number takes the fourth slot.
            Return controleren(aanvraag.RDCNummer, "", "", aanvraag.Rijbewijsnummer, aanvraag.Geboortedatum.ToString("yyyyMMdd"))
        End Function
    End Class
End Namespace
