' Records a vehicle sale (invoeren) and withdraws an open sale (intrekken) through one of three
' provider web services, chosen by the provider argument. Both functions follow the same path.
' They copy data.Aanvraag into the provider's own request type, create the service client and call
' AddSecurityHeaders. Only if that succeeds do they make the blocking service call, fill
' data.Antwoord and set the Result. The inner Finally disposes the client. The outer Catch handles
' errors raised before a client exists, and a provider matching no Case returns the initial failed
' Result unchanged.
Imports Prinevia.Generic

Partial Public Class Diensten

#Region " ORX Orderstraat & Backend Services "

	''' <summary>
	''' Naar de RDW gaan en een verkoop vastleggen.
	''' </summary>
	''' <param name="data">RDW data die de aanvraag bevat, en in dezelfde datastructuur ook de antwoord velden bevat.</param>
	''' <param name="provider">De RDW Provider die gekozen is als webservice endpoint.</param>
	''' <param name="username">De gebruikersnaam voor deze RDW Provider.</param>
	''' <param name="password">Het wachtwoord voor deze RDW Provider.</param>
	''' <returns>Een Result.Resultcode met aanduiding of we de data uit de antwoord velden kunnen gebruiken.</returns>
	Public Function dienstORX_invoerenVerkoop(ByRef data As dataORX_invoerenVerkoop, provider As RDW_Provider, username As String, password As String) As Result
		' Starts as failed, so any exit that never sets OK reports failure, including a provider
		' value that matches no Case.
		Dim r As Result = New Result(False)
		Try
			Select Case provider
				Case RDW_Provider.RDC
					' The nested identification and buyer objects are created up front because the
					' With block below writes into their members directly.
					Dim vraagRDC As New RDC.ORX.invoerenVerkoopVraag With {.inVoorraadIdentificatie = New RDC.ORX.InVoorraadIdentificatie, .koper = New RDC.ORX.Bedrijf}
					With data.Aanvraag
						vraagRDC.inVoorraadIdentificatie.kenteken = .Kenteken
						vraagRDC.inVoorraadIdentificatie.meldcode = .Meldcode
						vraagRDC.rdwBedrijfsnummer = .BedrijfsnummerVerkoper
						vraagRDC.koper.rdwBedrijfsnummer = .BedrijfsnummerAankoper
						' With no counter, an empty GeenTeller element is sent instead of a
						' tellerstand; only one of the two is set.
						If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
							vraagRDC.geenTeller = New Prinevia.RDW.RDC.ORX.GeenTeller
						Else
							Dim d As New RDC.ORX.Tellerstand
							d.eenheid = .TellerEenheid
							' Without the Specified flag set, the XML serializer leaves the
							' eenheid value out of the request.
							d.eenheidSpecified = True
							' The RDC type carries the reading as text, so the number is converted
							' here.
							d.Value = .Tellerstand.ToString
							vraagRDC.tellerstand = d
						End If
					End With
					Dim s As New RDC.ORX.OrxService()
					' The header result replaces r; if it is not OK, that Result is returned as is
					' and the service is never called.
					r = AddSecurityHeaders(s, username, password, provider, "RDW Diensten")
					If r.ToBoolean = True Then
						Try
							Dim t As New Threader
							' Blocks until the service method returns, passing the request as the
							' only element of the argument array.
							Dim antwoordRDC As RDC.ORX.invoerenVerkoopAntwoord = t.ThreadedFunctionBlocking(AddressOf s.invoerenVerkoop, {vraagRDC})
							If antwoordRDC IsNot Nothing Then
								With data.Antwoord
									' In this branch these identifying fields come from the
									' request, not from the answer object.
									.BedrijfsnummerAankoper = data.Aanvraag.BedrijfsnummerAankoper
									.BedrijfsnummerVerkoper = data.Aanvraag.BedrijfsnummerVerkoper
									.kenteken = data.Aanvraag.Kenteken
									.TellerrapportPdf = antwoordRDC.tellerrapport
									' Keeps every property of the raw answer alongside the mapped
									' fields.
									.AlleVelden = CreatePropertyList(antwoordRDC, provider)
									r.OK = True
								End With
							Else
								r.OK = False
								r.Message = "Geen antwoord ontvangen."
								r.Code = Result.ErrorCodes.SOAP
							End If
						Catch ex As Exception
							' The request is serialized with ToXML and passed with the client, so
							' the failed call's input travels with the error Result.
							r = HandleException(ex, s, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_VastleggenVerkoop, ToXML(vraagRDC))
						Finally
							' Runs on success and on failure, so the client is released in both
							' cases.
							s.Dispose()
							s = Nothing
						End Try
					End If
				Case RDW_Provider.VWE
					Dim vraagVWE As New VWE.ORV_B2B.VastleggenOverdrachtInput
					With data.Aanvraag
						Dim tvm As New VWE.ORV_B2B.VoertuiggegevensAanmakenOverdrachtInput
						tvm.kenteken = .Kenteken
						tvm.meldcode = .Meldcode
						vraagVWE.voertuig = tvm
						Dim ttt As New VWE.ORV_B2B.TellerstandgegevensInput
						If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
							' The status code "X" replaces the reading when there is no counter;
							' the A2SP branch uses the same code.
							ttt.statuscodetellerstand = "X"
						Else
							ttt.tellerstand = .Tellerstand
							ttt.afstandseenheidtellerstand = TellerstandEenheidToString(.TellerEenheid)
						End If
						vraagVWE.tellerstandgegevens = ttt
						Dim kig As New VWE.ORV_B2B.KoopintentiegegevensAanmakenOverdrachtInput
						kig.rdwbedrijfsnummerkoper = .BedrijfsnummerAankoper
						' True maps to "A" and anything else to "B" for the technical-requirement
						' handling of the buyer's intent.
						If .WachtOpKeurenToestaan = True Then
							kig.technischeeisafhandeling = "A"
						Else
							kig.technischeeisafhandeling = "B"
						End If
						vraagVWE.koopintentiegegevens = kig
						' The client block is built from the same credentials plus the RDCNummer
						' of the request.
						vraagVWE.client = VWEClientORV_B2B(username, password, .RDCNummer)
					End With
					Dim s As New VWE.ORV_B2B.wsORV_B2B()
					r = AddSecurityHeaders(s, username, password, provider, "RDW Diensten")
					If r.ToBoolean = True Then
						Try
							Dim t As New Threader
							Dim antwoordVWE As VWE.ORV_B2B.OverdrachtgegevensOutput = t.ThreadedFunctionBlocking(AddressOf s.VastleggenOverdrachtDoorErkendBedrijf, {vraagVWE})
							' An answer counts only when it is not Nothing and
							' CheckVWEAntwoordORV_B2B accepts its login and transaction results. A
							' rejected answer gets the same "Geen antwoord ontvangen." message as
							' a missing one.
							If antwoordVWE IsNot Nothing AndAlso CheckVWEAntwoordORV_B2B(antwoordVWE.loginresult, antwoordVWE.transactieresultaat) = True Then
								With data.Antwoord
									.kenteken = antwoordVWE.voertuig.kenteken
									.Meldcode = antwoordVWE.voertuig.meldcode
									' Reads the Value of a nullable date. If it is empty, the
									' exception goes to the Catch below and becomes a
									' HandleException Result.
									.Transactiedatum = antwoordVWE.koopintentiegegevens.registratiedatumtijdoverdracht.Value
									.BedrijfsnummerAankoper = antwoordVWE.koopintentiegegevens.rdwbedrijfsnummerkoper
									.BedrijfsnummerVerkoper = antwoordVWE.koopintentiegegevens.rdwbedrijfsnummerverkoper
									' The short message is copied only when a transaction result
									' is present; otherwise Melding keeps its previous value.
									If antwoordVWE.transactieresultaat IsNot Nothing Then
										.Melding = antwoordVWE.transactieresultaat.kortemelding
									End If
									.AlleVelden = CreatePropertyList(antwoordVWE, provider)
								End With
								r.OK = True
							Else
								r.OK = False
								r.Message = "Geen antwoord ontvangen."
								r.Code = Result.ErrorCodes.SOAP
							End If
						Catch ex As Exception
							r = HandleException(ex, s, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_VastleggenVerkoop, ToXML(vraagVWE))
						Finally
							s.Dispose()
							s = Nothing
						End Try
					End If
				Case RDW_Provider.A2SP
					' The request is built inside the Try for this provider, so mapping errors are
					' reported together with the client and the client is still disposed.
					Dim s As New A2SP.B2B.Backend_OverdrachtService()
					r = AddSecurityHeaders(s, username, password, provider, "RDW Diensten")
					If r.ToBoolean = True Then
						Try
							With data.Aanvraag
								' The credentials go both into the security headers and into this
								' per-call header object passed to vastleggen.
								Dim requestSoapHeader As New A2SP.B2B.Cls_Backend_DataTypes_Rdw_RequestHeader With {.certificaatId = "", .gebruiker = username, .wachtwoord = password}
								Dim vraag As New A2SP.B2B.Backend_Overdracht_Datatype_VastleggenOverdracht
								vraag.bedrijfsnrAankoper = .BedrijfsnummerAankoper
								vraag.bedrijfsnrVerkoper = .BedrijfsnummerVerkoper
								vraag.kenteken = .Kenteken
								vraag.meldcode = .Meldcode
								vraag.wachtOpKeurenAccepteren = .WachtOpKeurenToestaan
								Dim tvm As New A2SP.B2B.Cls_Backend_DataTypes_Rdw_Teller
								If .TellerEenheid = RDW_TellerstandEenheid.Geen_Teller Then
									tvm.statuscode = "X"
								Else
									tvm.stand = .Tellerstand
									tvm.eenheid = TellerstandEenheidToString(.TellerEenheid)
								End If
								vraag.teller = tvm
								' Each registration gets a newly generated 32-character reference;
								' the answer's referentie is stored in Antwoord.Referentie.
								vraag.referentie = GenericFunctions.Get32CharIndentifier()
								Using T2 As New ThreaderV2(Of A2SP.B2B.Backend_Overdracht_Datatype_Output_VastleggenOverdracht)
									' The lambda captures the header and the request, so the call
									' needs no argument array, unlike the older Threader.
									Dim antwoord As A2SP.B2B.Backend_Overdracht_Datatype_Output_VastleggenOverdracht = T2.ThreadedFunctionBlocking(Function() s.vastleggen(requestSoapHeader, vraag))
									If antwoord IsNot Nothing Then
										With data.Antwoord
											.BedrijfsnummerAankoper = antwoord.bedrijfsnrAankoper
											.BedrijfsnummerVerkoper = antwoord.bedrijfsnrVerkoper
											.kenteken = antwoord.kenteken
											.Meldcode = antwoord.meldcode
											.MeldingsNummer = antwoord.meldingNummer
											.Melding = antwoord.melding
											.MeldingSoort = antwoord.meldingSoort
											.OverdrachtId = antwoord.overdrachtId
											.Referentie = antwoord.referentie
											' The report arrives as base64 text and is decoded
											' only when non-blank; otherwise TellerrapportPdf
											' keeps its previous value.
											If Not String.IsNullOrWhiteSpace(antwoord.tellerrapport) Then
												.TellerrapportPdf = Base64Decode(antwoord.tellerrapport)
											End If
											.AlleVelden = CreatePropertyList(antwoord, provider)
											' The answer fields are filled in even when the kind
											' marks an error. For example, kind "F", number 12 and
											' text "Onbekend" give OK False with the message "F.12
											' - Onbekend". Any other kind, or none, counts as
											' success.
											If Not String.IsNullOrEmpty(antwoord.meldingSoort) Then
												If antwoord.meldingSoort = "F" OrElse antwoord.meldingSoort = "S" Then
													r.OK = False
													r.Message = String.Format("{0}.{1} - {2}", antwoord.meldingSoort, antwoord.meldingNummer, antwoord.melding)
													r.Code = Result.ErrorCodes.DienstOpvraag
												Else
													r.OK = True
												End If
											Else
												r.OK = True
											End If
										End With
									Else
										r.OK = False
										r.Message = "Geen antwoord ontvangen."
										r.Code = Result.ErrorCodes.SOAP
									End If
								End Using
							End With
						Catch ex As Exception
							' No request XML is passed here, unlike the RDC and VWE branches.
							r = HandleException(ex, s, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_VastleggenVerkoop)
						Finally
							s.Dispose()
							s = Nothing
						End Try
					End If
			End Select
		Catch ex As Exception
			' Catches failures outside the per-provider Try, such as while mapping the RDC or VWE
			' request, so no client is passed.
			r = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_VastleggenVerkoop)
		End Try
		Return r
	End Function

	''' <summary>
	''' Naar de RDW gaan en een openstaande verkoop intrekken.
	''' </summary>
	''' <param name="data">RDW data die de aanvraag bevat, en in dezelfde datastructuur ook de antwoord velden bevat.</param>
	''' <param name="provider">De RDW Provider die gekozen is als webservice endpoint.</param>
	''' <param name="username">De gebruikersnaam voor deze RDW Provider.</param>
	''' <param name="password">Het wachtwoord voor deze RDW Provider.</param>
	''' <returns>Een Result.Resultcode met aanduiding of we de data uit de antwoord velden kunnen gebruiken.</returns>
	Public Function dienstORX_intrekkenVerkoop(ByRef data As dataORX_intrekkenVerkoop, provider As RDW_Provider, username As String, password As String) As Result

		' Same pattern as the function above: failure by default, then one branch per provider.
		Dim r As Result = New Result(False)
		Try
			Select Case provider
				Case RDW_Provider.RDC
					' A withdrawal identifies only the seller and the vehicle, so no buyer object
					' is created.
					Dim vraagRDC As New RDC.ORX.intrekkenOpenstaandeVerkoopVraag With {.inVoorraadIdentificatie = New RDC.ORX.InVoorraadIdentificatie}
					With data.Aanvraag
						vraagRDC.rdwBedrijfsnummer = .BedrijfsnummerVerkoper
						vraagRDC.inVoorraadIdentificatie.kenteken = .Kenteken
						vraagRDC.inVoorraadIdentificatie.meldcode = .Meldcode
					End With
					Dim s As New RDC.ORX.OrxService()
					r = AddSecurityHeaders(s, username, password, provider, "RDW Diensten")
					' As in the registration call, a failed header step is returned without
					' calling the service.
					If r.ToBoolean = True Then
						Try
							Dim t As New Threader
							Dim antwoordRDC As RDC.ORX.intrekkenOpenstaandeVerkoopAntwoord = t.ThreadedFunctionBlocking(AddressOf s.intrekkenOpenstaandeVerkoop, {vraagRDC})
							If antwoordRDC IsNot Nothing Then
								With data.Antwoord
									.Melding = antwoordRDC.rdwMelding
									' These fields are copied from the request; only the melding
									' comes from the answer.
									.BedrijfsnummerVerkoper = data.Aanvraag.BedrijfsnummerVerkoper
									.Kenteken = data.Aanvraag.Kenteken
									.Meldcode = data.Aanvraag.Meldcode
									.AlleVelden = CreatePropertyList(antwoordRDC, provider)
									r.OK = True
								End With
							Else
								r.OK = False
								r.Message = "Geen antwoord ontvangen."
								r.Code = Result.ErrorCodes.SOAP
							End If
						Catch ex As Exception
							' The serialized withdrawal request is passed along with the error.
							r = HandleException(ex, s, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_IntrekkenVerkoop, ToXML(vraagRDC))
						Finally
							s.Dispose()
							s = Nothing
						End Try
					End If
				Case RDW_Provider.VWE
					Dim vraagVWE As New VWE.ORV_B2B.IntrekkenOverdrachtInput
					With data.Aanvraag
						Dim tvm As New VWE.ORV_B2B.VoertuiggegevensIntrekkenOverdrachtInput
						tvm.kenteken = .Kenteken
						tvm.meldcode = .Meldcode
						vraagVWE.voertuig = tvm
						' Built the same way as in the registration call, from the credentials and
						' the RDCNummer.
						vraagVWE.client = VWEClientORV_B2B(username, password, .RDCNummer)
					End With
					Dim s As New VWE.ORV_B2B.wsORV_B2B()
					r = AddSecurityHeaders(s, username, password, provider, "RDW Diensten")
					If r.ToBoolean = True Then
						Try
							Dim t As New Threader
							Dim antwoordVWE As VWE.ORV_B2B.OverdrachtgegevensOutput = t.ThreadedFunctionBlocking(AddressOf s.IntrekkenOverdrachtDoorErkendBedrijf, {vraagVWE})
							' Uses the same acceptance check as the registration call, so a
							' rejected answer also reports "Geen antwoord ontvangen.".
							If antwoordVWE IsNot Nothing AndAlso CheckVWEAntwoordORV_B2B(antwoordVWE.loginresult, antwoordVWE.transactieresultaat) = True Then
								With data.Antwoord
									.Kenteken = antwoordVWE.voertuig.kenteken
									.Meldcode = antwoordVWE.voertuig.meldcode
									' Reads the buyer-intent data of the answer here as well; an
									' empty date ends in the Catch below.
									.Transactiedatum = antwoordVWE.koopintentiegegevens.registratiedatumtijdoverdracht.Value
									.BedrijfsnummerVerkoper = antwoordVWE.koopintentiegegevens.rdwbedrijfsnummerverkoper
									If antwoordVWE.transactieresultaat IsNot Nothing Then
										.Melding = antwoordVWE.transactieresultaat.kortemelding
									End If
									.AlleVelden = CreatePropertyList(antwoordVWE, provider)
								End With
								r.OK = True
							Else
								r.OK = False
								r.Message = "Geen antwoord ontvangen."
								r.Code = Result.ErrorCodes.SOAP
							End If
						Catch ex As Exception
							' Same handling as the VWE registration branch, under the withdrawal
							' service code.
							r = HandleException(ex, s, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_IntrekkenVerkoop, ToXML(vraagVWE))
						Finally
							s.Dispose()
							s = Nothing
						End Try
					End If
				Case RDW_Provider.A2SP
					Dim s As New A2SP.B2B.Backend_OverdrachtService()
					' The client is created before the request, so the Finally can dispose it
					' whatever fails inside.
					r = AddSecurityHeaders(s, username, password, provider, "RDW Diensten")
					If r.ToBoolean = True Then
						Try
							With data.Aanvraag
								Dim requestSoapHeader As New A2SP.B2B.Cls_Backend_DataTypes_Rdw_RequestHeader With {.certificaatId = "", .gebruiker = username, .wachtwoord = password}
								Dim vraag As New A2SP.B2B.Backend_Overdracht_Datatype_IntrekkenOverdracht
								vraag.bedrijfsnummerVerkoper = .BedrijfsnummerVerkoper
								vraag.kenteken = .Kenteken
								vraag.meldcode = .Meldcode
								' Unlike registration, no new reference is generated; the caller
								' supplies it in the request.
								vraag.referentie = .Referentie
								Using T2 As New ThreaderV2(Of A2SP.B2B.Backend_Overdracht_Datatype_Output_IntrekkenOverdracht)
									' Blocks on the intrekken call with the captured header and
									' request; ThreaderV2 is disposed when the Using block ends.
									Dim antwoord As A2SP.B2B.Backend_Overdracht_Datatype_Output_IntrekkenOverdracht = T2.ThreadedFunctionBlocking(Function() s.intrekken(requestSoapHeader, vraag))
									If antwoord IsNot Nothing Then
										With data.Antwoord
											.BedrijfsnummerVerkoper = antwoord.bedrijfsnummerVerkoper
											.Kenteken = antwoord.kenteken
											.Meldcode = antwoord.meldcode
											.MeldingsNummer = antwoord.meldingNummer
											.Melding = antwoord.melding
											.MeldingSoort = antwoord.meldingSoort
											.Referentie = antwoord.referentie
											.AlleVelden = CreatePropertyList(antwoord, provider)
											' Same rule as the registration call: kind "F" or "S"
											' means failure, with the kind, number and text
											' combined into the message.
											If Not String.IsNullOrEmpty(antwoord.meldingSoort) Then
												If antwoord.meldingSoort = "F" OrElse antwoord.meldingSoort = "S" Then
													r.OK = False
													r.Message = String.Format("{0}.{1} - {2}", antwoord.meldingSoort, antwoord.meldingNummer, antwoord.melding)
													r.Code = Result.ErrorCodes.DienstOpvraag
												Else
													r.OK = True
												End If
											Else
												r.OK = True
											End If
										End With
									Else
										r.OK = False
										r.Message = "Geen antwoord ontvangen."
										r.Code = Result.ErrorCodes.SOAP
									End If
								End Using
							End With
						Catch ex As Exception
							' The withdrawal service code is passed, without the request XML.
							r = HandleException(ex, s, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_IntrekkenVerkoop)
						Finally
							s.Dispose()
							s = Nothing
						End Try
					End If
			End Select
		Catch ex As Exception
			' The outer handler returns a Result under the withdrawal service code.
			r = HandleException(ex, Nothing, Result.ErrorCodes.Dienst, RDW_Dienst.ORV_IntrekkenVerkoop)
		End Try
		' The caller reads data.Antwoord only when this Result is OK; data is passed ByRef and its
		' answer fields are filled in place.
		Return r
	End Function

#End Region

End Class
