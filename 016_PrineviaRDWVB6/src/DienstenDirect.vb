' Links a COM-exposed class to external ROB, NAP and OKR services and mirrors each reply into
' local SQL tables through ExtSqlCommand. Initialize must run first, because every service method
' reads m_RDW_Vast and m_rdwDiensten, which only Initialize creates. The work-order sync lists
' service requests, saves one ROBHeader row per request keyed on the request id, then marks rows
' missing from the reply with status 'G'. ROB_VerwerkFactuur_V2 later finds such a row by work
' order number, sends the invoice and writes the result back. The odometer methods pick
' credentials per provider, submit a reading, then update the kenteken table and the NAPXML
' history that CheckKilometerstand and checkOKRIsUpdated read.
Imports Prinevia.RDW
Imports Prinevia.Generic
Imports Prinevia.QuickORM
Imports System.Net

''' <summary>
''' Each instance keeps its own connection string and service objects, so a caller must call
''' Initialize on the instance it uses before anything else.
''' </summary>
<ComClass()> _
<System.Runtime.InteropServices.ComVisible(True)> _
Public Class DienstenDirect

#Region "Declarations"

    ' --------------------------------------------------------------
    ' 1 juli 2015 - Var
    ' --------------------------------------------------------------
    Private WithEvents m_rdwDiensten As Diensten
    ''' <summary>
    ''' Settings object built from the connection string in Initialize; it supplies every
    ''' credential, participant number, company number and the default provider used below.
    ''' </summary>
    Private m_RDW_Vast As cRDWVast

    Private m_connectionString As String
    Private m_pathTempFiles As String
    Private m_testMode As Boolean

#End Region

#Region "Properties"

    ''' <summary>
    ''' Setting this after Initialize changes only the string used by later SQL commands; m_RDW_Vast
    ''' keeps the settings it loaded through the old string.
    ''' </summary>
    Public Property ConnectionString As String
        Get
            Return m_connectionString
        End Get
        Set(value As String)
            m_connectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Only Initialize hands this path to the Diensten client, so changing it afterwards has no
    ''' effect on a client that already exists.
    ''' </summary>
    Public Property PathTempFiles As String
        Get
            Return m_pathTempFiles
        End Get
        Set(value As String)
            m_pathTempFiles = value
        End Set
    End Property

    ''' <summary>
    ''' Like PathTempFiles, this is passed to Diensten only in Initialize, so a later change needs
    ''' another Initialize call to reach the client.
    ''' </summary>
    Public Property TestMode As Boolean
        Get
            Return m_testMode
        End Get
        Set(value As Boolean)
            m_testMode = value
        End Set
    End Property

#End Region

#Region "Enums"

    ''' <summary>
    ''' Returned by CheckKilometerstand; OK also covers a plate with no NAPXML history at all.
    ''' </summary>
    Enum StatusNAPKilometerCheck
        OK
        KilometerstandAfwijkend
        VandaagReedsOpgevoerd
    End Enum

#End Region

#Region "Interface dienstenDirect Werkorders"
#Region "Werkorders"

    ''' <summary>
    ''' Syncs this branch's ROBHeader rows with the service's list of requests;
    ''' leasemaatschappijnummer is used only in the final UPDATE that marks stale rows, not to
    ''' filter the requests. statusMessage is assigned only on failure or exception, so after a
    ''' clean run it still holds whatever the caller passed in.
    ''' </summary>
    Public Function ROB_GetStatusWerkorders_V2(filiaalnummer As Integer, leasemaatschappijnummer As Integer, ByRef statusMessage As String) As Boolean

        Dim result As New ROB_Result(Of ROB_ServiceRequests_Result)

        Try
            Dim RDW_Provider As Int32 = 0
            Dim ROB_Username As String = m_RDW_Vast.ROB_Username
            Dim ROB_Password As String = m_RDW_Vast.ROB_Password
            Dim ROB_Bearer As String = m_RDW_Vast.ROB_Bearer
            Dim leveranciersscnr As String = m_RDW_Vast.RDC_ROBDeelnemersnr

            ' These must be set before the list call because the client reads them from its own
            ' state, not from arguments.
            m_rdwDiensten.ROB_Bearer = ROB_Bearer
            m_rdwDiensten.ROB_Klantnummer = leveranciersscnr

            result = m_rdwDiensten.dienstROB_EF_GetServiceRequests_V2()

            If result.IsOK Then

                Try
                    ' A Nothing or empty list goes to the Else branch, which marks every row of
                    ' this branch, supplier and lessor as invoiced.
                    If result.Data.serviceRequests IsNot Nothing AndAlso result.Data.serviceRequests.Count > 0 Then
                        ' Verwerken : Alle SR-id verkrijgen

                        ' Verwerken : Nieuwe SR-id's verkrijgen.
                        ' Een robHeader wordt uitgewisseld op basis van Werkbonnummer

                        Dim aSQL As String = ""
                        For Each r In result.Data.serviceRequests
                            ' Requests without a work order number are skipped completely: no row
                            ' is written and their number never enters the keep-list used by the
                            ' final UPDATE.
                            If Not String.IsNullOrEmpty(r.workOrderNumber) Then

                                ' Rows are matched on the request id stored in rob_CorrelatieID,
                                ' so a request whose work order number changes still updates the
                                ' same row.
                                Dim sqlQuery As New ExtSqlCommand("SELECT * FROM ROBHeader WHERE rob_CorrelatieID = @requestid", False, m_connectionString)
                                sqlQuery.AddSqlParameter("requestid", r.id)
                                ' Builds a comma-terminated list of processed work order numbers;
                                ' requests numbered 1001 and 1002 give "1001,1002,". The number is
                                ' added before the dataset is read, so it counts even if that read
                                ' returns Nothing.
                                aSQL = aSQL & MainLib.FixDBNullInt(r.workOrderNumber, 0) & ","

                                Dim extdsROBHeader = sqlQuery.GetExtDataSet
                                If extdsROBHeader IsNot Nothing Then
                                    Dim drROBHeader As DataRow
                                    ' Reuses the first match when it exists. A new row gets zero
                                    ' invoice fields; on an existing row rob_TotaalBedragBtw,
                                    ' rob_Factuurnummer and rob_GerelateerdFactuurnummer keep what
                                    ' ROB_VerwerkFactuur_V2 stored there.
                                    If extdsROBHeader.Tables(0).Rows IsNot Nothing AndAlso extdsROBHeader.Tables(0).Rows.Count > 0 Then
                                        drROBHeader = extdsROBHeader.Tables(0).Rows(0)
                                    Else
                                        drROBHeader = extdsROBHeader.Tables(0).NewRow
                                        drROBHeader("rob_CorrelatieID") = MainLib.FixDBNullString(r.id, "")
                                        drROBHeader("rob_TotaalBedragBtw") = 0
                                        drROBHeader("rob_Factuurnummer") = 0
                                        drROBHeader("rob_GerelateerdFactuurnummer") = 0
                                        drROBHeader("rob_Werkbonnummer") = MainLib.FixDBNullInt(r.workOrderNumber, 0)
                                    End If

                                    ' --------------------------------------------------------------
                                    ' 2016-05-25
                                    ' --------------------------------------------------------------
                                    ' eigenschappen verkrijgen van een Servicerequest
                                    ' --------------------------------------------------------------

                                    Dim sr = r

                                    ' A second call per request fetches its detail, used only for
                                    ' the appointment date; a failed detail call is not reported
                                    ' and only leads to the placeholder date.
                                    Dim dataSr = m_rdwDiensten.dienstROB_EF_GetServiceRequest_V2(MainLib.FixDBNullString(sr.id, ""))

                                    ' --------------------------------------------------------------
                                    ' Rec Update
                                    ' --------------------------------------------------------------
                                    drROBHeader("rob_Filiaalnr") = MainLib.FixDBNullInt(filiaalnummer, 0)
                                    ' If invoicing is Nothing, the status is stored as "", the
                                    ' same value used for a work order not yet invoiced.
                                    drROBHeader("rob_FactuurStatus") = If(sr.invoicing Is Nothing, "", VertaalFactuurstatusNieuwNaarOud(sr.invoicing.statusEnum))
                                    drROBHeader("rob_Kenteken") = MainLib.FixDBNullString(sr.licensePlate)
                                    drROBHeader("rob_Leasemaatschappijnummer") = MainLib.FixDBNullInt(sr.lessorId, 0)
                                    ' The supplier number comes from the settings, not from a
                                    ' parameter, so it always equals the value used in the closing
                                    ' UPDATE statements.
                                    drROBHeader("rob_Leveranciersnummer") = MainLib.FixDBNullInt(m_RDW_Vast.RDC_ROBDeelnemersnr, 0)
                                    drROBHeader("rob_ValutaCode") = "E"

                                    ' The null-conditional chain sends a failed call, missing data
                                    ' or a missing appointment to the same placeholder date in the
                                    ' Else branch.
                                    If dataSr.IsOK AndAlso dataSr.Data?.data?.appointment?.workshopDate IsNot Nothing Then
                                        Dim werkplaatsDatum = dataSr.Data.data.appointment.workshopDate
                                        ' A date outside the SqlDateTime range, such as
                                        ' Date.MinValue, is replaced with the placeholder so
                                        ' saving the row cannot fail on the date column.
                                        If werkplaatsDatum < SqlTypes.SqlDateTime.MinValue.Value OrElse werkplaatsDatum > SqlTypes.SqlDateTime.MaxValue.Value Then
                                            werkplaatsDatum = New Date(1980, 1, 1)
                                        End If

                                        drROBHeader("rob_WerkOpdrachtDatum") = werkplaatsDatum
                                    Else
                                        drROBHeader("rob_WerkOpdrachtDatum") = New Date(1980, 1, 1)
                                    End If
                                    ' With invoicing Nothing the ?. makes the comparison Nothing
                                    ' instead of throwing, and FixDBNullBool receives that value.
                                    drROBHeader("rob_WerkOpdrachtFactureerbaar") = MainLib.FixDBNullBool(sr.invoicing?.statusEnum = ROB_Enums.eInvoiceStatusus.Invoiceable)
                                    ' T is inferred as Integer from the -1 default, so a text such
                                    ' as "12345" converts to 12345 and "ABC" gives -1; Nothing
                                    ' converts to 0, not -1.
                                    drROBHeader("rob_Werkopdrachtnummer") = TryCastDefault(sr.serviceRequestNumber, -1)
                                    ' The invoice date is reset on every sync, even for rows that
                                    ' ROB_VerwerkFactuur_V2 already filled, and the ex-VAT total
                                    ' just below is overwritten in the same way.
                                    drROBHeader("rob_FactuurDatum") = New Date(1980, 1, 1)
                                    drROBHeader("rob_SoortFactuur") = "ROB"
                                    drROBHeader("rob_TotaalBedragExBtw") = MainLib.FixDBNullDecimal(sr.invoicing?.totalAmountToInvoice)
                                    drROBHeader("rob_ReedsGefactureerdBedrag") = MainLib.FixDBNullDouble(sr.invoicing?.totalAmountInvoiced)
                                    drROBHeader("rob_Ordernr") = MainLib.FixDBNullLong(sr.serviceRequestNumber)
                                    sr = Nothing

                                    ' --------------------------------------------------------------
                                    drROBHeader("TmsUpdate") = Now
                                    ' Only a row created with NewRow is still Detached; it gets
                                    ' its creation stamp and Uid before being added, while
                                    ' existing rows keep theirs.
                                    If drROBHeader.RowState = DataRowState.Detached Then
                                        drROBHeader("TmsCreate") = Now
                                        drROBHeader("Uid") = 1
                                        If drROBHeader.RowState = DataRowState.Detached Then
                                            extdsROBHeader.Tables(0).Rows.Add(drROBHeader)
                                        End If
                                    End If
                                    ' Each request is saved as soon as it is processed, so an
                                    ' exception partway keeps the rows already written and skips
                                    ' the closing status UPDATE.
                                    extdsROBHeader.Update()
                                End If
                            End If
                        Next
                        ' aSQL stays empty when no request had a work order number, and then no
                        ' row is marked at all.
                        If Not String.IsNullOrEmpty(aSQL) Then
                            ' Substring drops the trailing comma; matching rows whose work order
                            ' number is not in the list get 'G', the code
                            ' VertaalFactuurstatusNieuwNaarOud also gives for invoiced requests.
                            Dim updSqlQuery As New ExtSqlCommand("UPDATE ROBHeader SET rob_FactuurStatus = 'G' WHERE rob_Filiaalnr = @filiaalnummer AND rob_Leveranciersnummer = @leveranciersnummer AND rob_LeasemaatschappijNummer = @leasemaatschappijnummer AND rob_Werkbonnummer NOT IN (" & aSQL.Substring(0, aSQL.Length - 1) & ")", False, m_connectionString)
                            updSqlQuery.AddSqlParameter("filiaalnummer", filiaalnummer)
                            updSqlQuery.AddSqlParameter("leveranciersnummer", m_RDW_Vast.RDC_ROBDeelnemersnr)
                            updSqlQuery.AddSqlParameter("leasemaatschappijnummer", leasemaatschappijnummer)
                            updSqlQuery.ExecuteNonQuery()
                        End If
                    Else
                        ' '2017-09-05
                        ' Ophalen resultaat op nul zetten.
                        ' '2019-11-11
                        ' TotaalBedragExBtw is geinitialiseerd en filiaal toegevoegd.
                        Dim updSqlQuery As New ExtSqlCommand("UPDATE ROBHeader SET rob_FactuurStatus = 'G', rob_ReedsGefactureerdBedrag = rob_TotaalBedragExBtw WHERE (rob_Filiaalnr = @filiaalnr) AND (rob_Leveranciersnummer = @robnr) AND (rob_LeasemaatschappijNummer = @leasemaatschappijnr)", False, m_connectionString)
                        ' Unlike the per-request path, this also copies each row's ex-VAT total
                        ' into its already-invoiced amount, so the two amounts match after an
                        ' empty reply.
                        updSqlQuery.AddSqlParameter("@filiaalnr", filiaalnummer)
                        updSqlQuery.AddSqlParameter("@robnr", leveranciersscnr)
                        updSqlQuery.AddSqlParameter("@leasemaatschappijnr", leasemaatschappijnummer)
                        updSqlQuery.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    ' Exceptions while saving go only to the messages; the return value is still
                    ' read from result.IsOK.
                    result.ErrorMessage = ex.Message
                    statusMessage = ex.Message
                End Try

            Else
                ' Builds the failure text from the local error plus the service's error response,
                ' separated by a blank line when both exist.
                Dim statusmsg As String = ""

                If Not String.IsNullOrEmpty(result.ErrorMessage) Then
                    statusmsg &= String.Format("Fout: {0}", result.ErrorMessage)
                End If

                If result.ROB_ErrorResponse IsNot Nothing Then
                    If Not String.IsNullOrEmpty(statusmsg) Then
                        statusmsg &= vbCrLf & vbCrLf
                    End If

                    ' For title "Bad Request", status 400, type "x" and one error E1 "Missing",
                    ' the text after any "Fout:" part is "Bad Request", newline, "400 - x",
                    ' newline, "E1 - Missing".
                    statusmsg = String.Format("{0}{1}{2}{3} - {4}{5}", statusmsg, result.ROB_ErrorResponse.title, vbCrLf, result.ROB_ErrorResponse.status, result.ROB_ErrorResponse.type, vbCrLf)
                    ' If errors is Nothing, For Each throws and the outer Catch replaces
                    ' statusMessage with that exception's message.
                    For Each _error In result.ROB_ErrorResponse.errors
                        statusmsg &= String.Format("{0} - {1}{2}", _error.code, _error.description, vbCrLf)
                    Next
                End If
                statusMessage = statusmsg


            End If

        Catch ex As Exception
            result.ErrorMessage = ex.Message
            statusMessage = ex.Message
        End Try

        Return result.IsOK
    End Function

    ''' <summary>
    ''' Maps the service's invoice status to the one-letter codes kept in rob_FactuurStatus.
    ''' NotInvoiceable, Invoiceable and any unlisted status all give an empty string, so only
    ''' rob_WerkOpdrachtFactureerbaar tells those cases apart.
    ''' </summary>
    Private Function VertaalFactuurstatusNieuwNaarOud(status As ROB_Enums.eInvoiceStatusus) As String
        VertaalFactuurstatusNieuwNaarOud = ""

        Select Case status
            Case ROB_Enums.eInvoiceStatusus.Invoiced
                ' RW Factuur aangemaakt --> Gefactureerd
                VertaalFactuurstatusNieuwNaarOud = "G"

            Case ROB_Enums.eInvoiceStatusus.NotInvoiceable
                ' Werkopdracht is niet declarabel.
                VertaalFactuurstatusNieuwNaarOud = ""

            Case ROB_Enums.eInvoiceStatusus.Invoiceable
                ' Werkopdracht is declarabel, maar nog niet gefactureerd.
                VertaalFactuurstatusNieuwNaarOud = ""

            Case ROB_Enums.eInvoiceStatusus.Rejected
                ' Werkopdracht deels afgekeurd.
                ' Dit betekent dat de RW werkopdracht kosten bevat die voor rekening kunnen komen voor de klant, die niet declarabel zijn via ROB.
                VertaalFactuurstatusNieuwNaarOud = "I"

            Case ROB_Enums.eInvoiceStatusus.Submitted
                ' RW declaratie ingediend (status: bij RDW)
                VertaalFactuurstatusNieuwNaarOud = "W"
        End Select

        Return VertaalFactuurstatusNieuwNaarOud
    End Function

#End Region
#Region "Factuur"

    ''' <summary>
    ''' Sends one invoice for a work order and, if the send succeeds, writes number, date, amounts
    ''' and status 'G' to its ROBHeader row. werkopdrachtnummer must match rob_Werkopdrachtnummer,
    ''' which the sync filled from the request number. Only the save after a successful send sits in
    ''' a Try, so errors while building the request reach the caller.
    ''' </summary>
    Public Function ROB_VerwerkFactuur_V2(filiaalnummer As Integer, leveranciersnummer As Integer, kvknummer As String, leasemaatschappijnummer As Integer, werkopdrachtnummer As Integer, BICLeverancier As String, BTWBedrag1 As Double, BTWGrondslag1 As Double, BTWPercentage1 As Double, BTWBedrag2 As Double, BTWGrondslag2 As Double, BTWPercentage2 As Double, BTWBedrag3 As Double, BTWGrondslag3 As Double, BTWPercentage3 As Double, BTWNummerLeverancier As String, ContactpersoonLeverancier As String, DebetCreditIndicatie As String, Factuurdatum As Date, Factuurnummer As String, GerelateerdeFactuurnummer As String, IBANLeverancier As String, Kenteken As String, NAWLeasemaatschappij_HUISNUMMERENAPPENDIX As String, NAWLeasemaatschappij_NAAMBEDRIJF As String, NAWLeasemaatschappij_POSTCODE As String, NAWLeasemaatschappij_STRAAT As String, NAWLeasemaatschappij_WOONPLAATS As String, NAWLeverancier_HUISNUMMERENAPPENDIX As String, NAWLeverancier_NAAMBEDRIJF As String, NAWLeverancier_POSTCODE As String, NAWLeverancier_STRAAT As String, NAWLeverancier_WOONPLAATS As String, SoortFactuur As String, TelefoonnummerLeverancier As String, TotaalBedragBTW As Double, TotaalBedragFactuurExBTW As Double, TotaalBedragFactuurInBTW As Double, ByRef statusMessage As String) As Boolean

        Dim RDW_Provider As Int32 = 0
        Dim ROB_Username As String = m_RDW_Vast.ROB_Username
        Dim ROB_Password As String = m_RDW_Vast.ROB_Password
        Dim ROB_Bearer As String = m_RDW_Vast.ROB_Bearer
        Dim leveranciersscnr As String = m_RDW_Vast.RDC_ROBDeelnemersnr

        ' -------------------------------------------------------------------------
        ' Factuur opvoeren voor werkopdracht 
        ' -------------------------------------------------------------------------
        Dim CorrelatieId As String = ""
        ' rob_Factuurnummer = 0 limits the match to rows not yet invoiced. With no match
        ' CorrelatieId stays empty and the invoice is still sent with that RequestId.
        Dim sqlQuery As New ExtSqlCommand("SELECT * FROM ROBHeader WHERE rob_Filiaalnr = @filiaalnummer AND rob_Leveranciersnummer = @leveranciersnummer AND rob_LeasemaatschappijNummer = @leasemaatschappijnummer AND rob_Werkopdrachtnummer = @werkopdrachtnummer AND rob_Factuurnummer = 0", False, m_connectionString)
        sqlQuery.AddSqlParameter("filiaalnummer", filiaalnummer)
        sqlQuery.AddSqlParameter("leveranciersnummer", leveranciersnummer)
        sqlQuery.AddSqlParameter("leasemaatschappijnummer", leasemaatschappijnummer)
        sqlQuery.AddSqlParameter("werkopdrachtnummer", werkopdrachtnummer)
        ' Only the first matching row is used if several rows share these keys.
        Dim drROBHeader As DataRow = sqlQuery.GetFirstDataRow
        If drROBHeader IsNot Nothing Then
            CorrelatieId = MainLib.FixDBNullString(drROBHeader("rob_CorrelatieID"), "")
        End If

        ' --------------------------------------------------------------

        Dim oDataInvoice As ROB_ServiceCreateInvoiceData = New ROB_ServiceCreateInvoiceData
        oDataInvoice.RequestId = CorrelatieId                            ' Ophalen via SQl ROBHeader.rob_CorrelatieID
        oDataInvoice.Factuurnummer = Factuurnummer
        oDataInvoice.Factuurdatum = Factuurdatum
        oDataInvoice.BICLeverancier = BICLeverancier
        oDataInvoice.IBANLeverancier = IBANLeverancier
        oDataInvoice.BTWNummerLeverancier = BTWNummerLeverancier
        oDataInvoice.KvkNummerLeverancier = kvknummer
        oDataInvoice.LeveranciersROBNummer = leveranciersnummer
        oDataInvoice.TelefoonnummerLeverancier = TelefoonnummerLeverancier


        ' The house number and appendix arrive as one string and go entirely into Huisnummer.
        ' Spaces are removed from the postcode, so "1234 AB" becomes "1234AB"; a Nothing postcode
        ' throws here.
        oDataInvoice.NAWGegevens = New ROB_NAW() With {.Bedrijfsnaam = NAWLeverancier_NAAMBEDRIJF,
                                                       .Huisnummer = NAWLeverancier_HUISNUMMERENAPPENDIX,
                                                       .HuisnummerApendix = Nothing,
                                                       .Postcode = NAWLeverancier_POSTCODE.Replace(" ", ""),
                                                       .Straat = NAWLeverancier_STRAAT,
                                                       .Woonplaats = NAWLeverancier_WOONPLAATS}

        oDataInvoice.BTWRegels = New List(Of ROB_ServiceCreateInvoiceData.cBTW)
        ' A VAT line is sent only when its base is above zero. TotaalBedrag is base plus VAT, read
        ' back through .Grondslag from the same initializer, so base 100 with VAT 21 gives 121.
        If BTWGrondslag1 > 0 Then
            oDataInvoice.BTWRegels.Add(New ROB_ServiceCreateInvoiceData.cBTW With {.Grondslag = BTWGrondslag1, .Percentage = BTWPercentage1, .TotaalBedrag = .Grondslag + BTWBedrag1})
        End If
        If BTWGrondslag2 > 0 Then
            oDataInvoice.BTWRegels.Add(New ROB_ServiceCreateInvoiceData.cBTW With {.Grondslag = BTWGrondslag2, .Percentage = BTWPercentage2, .TotaalBedrag = .Grondslag + BTWBedrag2})
        End If
        If BTWGrondslag3 > 0 Then
            oDataInvoice.BTWRegels.Add(New ROB_ServiceCreateInvoiceData.cBTW With {.Grondslag = BTWGrondslag3, .Percentage = BTWPercentage3, .TotaalBedrag = .Grondslag + BTWBedrag3})

        End If

        oDataInvoice.TotaalBedragBTW = TotaalBedragBTW
        oDataInvoice.TotaalBedragFactuurExBTW = TotaalBedragFactuurExBTW
        oDataInvoice.TotaalBedragFactuurInBTW = TotaalBedragFactuurInBTW

        ' Set again here because the client keeps these values from whichever ROB call ran last.
        m_rdwDiensten.ROB_Bearer = ROB_Bearer
        m_rdwDiensten.ROB_Klantnummer = leveranciersscnr
        Dim result = m_rdwDiensten.dienstROB_EF_CreateInvoiceServiceRequest_V2(oDataInvoice)

        If result.IsOK Then
            ' The dotted members below read back what was copied from the parameters, not anything
            ' returned by the service.
            With oDataInvoice
                ' -------------------------------------------------------------------------
                ' Update Q_update
                Try
                    ' -------------------------------------------------------------------------
                    ' Factuur opvoeren voor werkopdracht
                    ' -------------------------------------------------------------------------
                    ' Update Q_update
                    ' -------------------------------------------------------------------------
                    ' De ophalen van RDW tovoegen aan dbase.
                    Dim _sqlQueryUpdate As New ExtSqlCommand("SELECT * FROM ROBHeader WHERE rob_Filiaalnr = @filiaalnummer AND rob_Leveranciersnummer = @leveranciersnummer AND rob_LeasemaatschappijNummer = @leasemaatschappijnummer AND rob_Werkopdrachtnummer = @werkopdrachtnummer AND rob_Factuurnummer = 0", False, m_connectionString)
                    ' Same lookup as before the send, now loading an editable dataset; the row
                    ' still has rob_Factuurnummer 0 because nothing has updated it yet.
                    _sqlQueryUpdate.AddSqlParameter("filiaalnummer", filiaalnummer)
                    _sqlQueryUpdate.AddSqlParameter("leveranciersnummer", leveranciersnummer)
                    _sqlQueryUpdate.AddSqlParameter("leasemaatschappijnummer", leasemaatschappijnummer)
                    _sqlQueryUpdate.AddSqlParameter("werkopdrachtnummer", werkopdrachtnummer)
                    Dim _extdsROBHeaderUpdate = _sqlQueryUpdate.GetExtDataSet

                    If _extdsROBHeaderUpdate IsNot Nothing Then
                        Dim _drROBHeaderUpdate As DataRow
                        If _extdsROBHeaderUpdate.Tables(0).Rows IsNot Nothing AndAlso _extdsROBHeaderUpdate.Tables(0).Rows.Count > 0 Then
                            _drROBHeaderUpdate = _extdsROBHeaderUpdate.Tables(0).Rows(0)
                        Else
                            ' Without a matching row a new one is created with only invoice
                            ' fields; this code gives it no correlation id, lessor or work order
                            ' number.
                            _drROBHeaderUpdate = _extdsROBHeaderUpdate.Tables(0).NewRow
                        End If
                        ' --------------------------------------------------------------
                        ' Rec Update
                        ' --------------------------------------------------------------
                        _drROBHeaderUpdate("rob_Filiaalnr") = MainLib.FixDBNullInt(filiaalnummer, 0)
                        _drROBHeaderUpdate("rob_SoortFactuur") = "ROB"
                        ' The string invoice number is converted with default 0. If it comes out
                        ' as 0, the row still matches the not-yet-invoiced filter used above.
                        _drROBHeaderUpdate("rob_Factuurnummer") = MainLib.FixDBNullInt(.Factuurnummer, 0)
                        _drROBHeaderUpdate("rob_GerelateerdFactuurnummer") = 0
                        ' Same range guard as in the sync, applied to the caller's invoice date.
                        Dim factuurDatumUpdate As Date = MainLib.FixDBNullDate(.Factuurdatum, Nothing)
                        If factuurDatumUpdate < SqlTypes.SqlDateTime.MinValue.Value OrElse factuurDatumUpdate > SqlTypes.SqlDateTime.MaxValue.Value Then
                            factuurDatumUpdate = New Date(1980, 1, 1)
                        End If
                        _drROBHeaderUpdate("rob_FactuurDatum") = factuurDatumUpdate
                        _drROBHeaderUpdate("rob_TotaalBedragBtw") = MainLib.FixDBNullDecimal(.TotaalBedragBTW)
                        _drROBHeaderUpdate("rob_TotaalBedragExBtw") = MainLib.FixDBNullDecimal(.TotaalBedragFactuurExBTW)
                        ' Status 'G' is set as soon as the send succeeds, without reading anything
                        ' from the service's reply.
                        _drROBHeaderUpdate("rob_FactuurStatus") = "G"

                        ' -------------------------------------------------------------------------
                        _drROBHeaderUpdate("TmsUpdate") = Now
                        ' A new row also gets rob_Ordernr 0 and creation fields before it is added
                        ' to the table.
                        If _drROBHeaderUpdate.RowState = DataRowState.Detached Then
                            _drROBHeaderUpdate("rob_Ordernr") = 0
                            _drROBHeaderUpdate("TmsCreate") = Now
                            _drROBHeaderUpdate("Uid") = 1
                            _extdsROBHeaderUpdate.Tables(0).Rows.Add(_drROBHeaderUpdate)
                        End If
                        _extdsROBHeaderUpdate.Update()
                    End If

                Catch ex As Exception
                    ' The invoice has already been sent at this point; a database error here is
                    ' reported only through the messages.
                    result.ErrorMessage = ex.Message
                    statusMessage = ex.Message
                End Try

            End With

        Else
            ' Same message format as in ROB_GetStatusWerkorders_V2, shown there with an example.
            Dim statusmsg As String = ""

            If Not String.IsNullOrEmpty(result.ErrorMessage) Then
                statusmsg &= String.Format("Fout: {0}", result.ErrorMessage)
            End If

            If result.ROB_ErrorResponse IsNot Nothing Then
                If Not String.IsNullOrEmpty(statusmsg) Then
                    statusmsg &= vbCrLf & vbCrLf
                End If

                statusmsg = String.Format("{0}{1}{2}{3} - {4}{5}", statusmsg, result.ROB_ErrorResponse.title, vbCrLf, result.ROB_ErrorResponse.status, result.ROB_ErrorResponse.type, vbCrLf)
                For Each _error In result.ROB_ErrorResponse.errors
                    statusmsg &= String.Format("{0} - {1}{2}", _error.code, _error.description, vbCrLf)
                Next
            End If
            statusMessage = statusmsg

        End If

        Return result.IsOK
    End Function

#End Region

#Region "Kilometerstanden"

    ''' <summary>
    ''' Submits an odometer reading. On success statusMessage becomes "code - message" from the
    ''' answer and both local stores are updated; on failure it gets resRDW.Message and nothing is
    ''' written. A non-empty emailadres sets AanvragenEPas with that address.
    ''' </summary>
    Public Function startNAPOpvoeren(ByVal kentekenVerkort As String, tellerstand As Integer, ByRef statusMessage As String, Optional emailadres As String = "", Optional provider As Int32 = -1) As Boolean
        Dim result As Boolean = True

        Dim RDW_Provider As Int32
        Dim RDW_Username As String = ""
        Dim RDW_Password As String = ""
        Dim RDW_Klantnummer As String = ""

        ' Removes dashes, so "12-AB-34" becomes "12AB34". Because the parameter is ByVal, only
        ' this method's copy changes.
        FixKentekenVerkort(kentekenVerkort)
        ' -------------------------------------------------------------------------
        ' Ophalen RDW authorisatie gegeven uit PMM Pakket, tabel RDWDienst
        ' -------------------------------------------------------------------------
        If provider = -1 Then
            ' -1 means use the provider stored in the settings.
            RDW_Provider = m_RDW_Vast.ProviderPreference
        Else
            RDW_Provider = provider
        End If
        ' A provider other than RDC or VWE matches no case, so the username, password and client
        ' number passed on stay empty.
        Select Case RDW_Provider
            Case Global.Prinevia.RDW.RDW_Provider.RDC ' Direct
                RDW_Username = m_RDW_Vast.RDC_Gateway_Username
                RDW_Password = m_RDW_Vast.RDC_Gateway_Password
                RDW_Klantnummer = m_RDW_Vast.RDC_NAPDeelnemersnr
            Case Global.Prinevia.RDW.RDW_Provider.VWE ' VWE
                RDW_Username = m_RDW_Vast.VWE_UserName
                RDW_Password = m_RDW_Vast.VWE_UserPassword
                RDW_Klantnummer = m_RDW_Vast.VWE_UserNumber
        End Select

        Dim dataNAPOpvoeren As New dataNAP_opvoerenKilometerstand
        With dataNAPOpvoeren.Aanvraag
            .Kenteken = kentekenVerkort
            If emailadres <> "" Then
                .AanvragenEPas = True
                .EPasEmailAdres = emailadres
            Else
                .AanvragenEPas = False
                .EPasEmailAdres = ""
            End If


            .Kilometerstand = tellerstand
            .RDCNummer = RDW_Klantnummer

        End With

        ' The call fills dataNAPOpvoeren.Antwoord, which the success branch reads.
        Dim resRDW As Diensten.Result = m_rdwDiensten.dienstNAP_opvoerenKilometerstand(dataNAPOpvoeren, RDW_Provider, RDW_Username, RDW_Password)
        If resRDW.OK Then
            With dataNAPOpvoeren.Antwoord
                statusMessage = .ReturnCode & " - " & .ReturnMessage

                ' Wegschrijven naar de database
                UpdateDBKilometerstand(kentekenVerkort, tellerstand)
                ' The stored history is replaced by the registrations in the answer, keyed by the
                ' plate the answer returns.
                UpdateNAPXMLTable(dataNAPOpvoeren.Antwoord.Kenteken, dataNAPOpvoeren.Antwoord.KilometerRegistraties)
            End With
            result = resRDW.OK

        Else
            statusMessage = resRDW.Message
            result = False

        End If

        Return result
    End Function

    ''' <summary>
    ''' Same provider selection as startNAPOpvoeren but with the OKR participant number; isSchade
    ''' chooses SCH instead of ROB as source code. The registration time is read once, so the
    ''' request and the local history row carry the same timestamp.
    ''' </summary>
    Public Function startOKROpvoeren(ByVal kentekenVerkort As String, tellerstand As Integer, isSchade As Boolean, ByRef statusMessage As String, Optional emailadres As String = "", Optional provider As Int32 = -1) As Boolean
        Dim result As Boolean = True

        Dim RDW_Provider As Int32
        Dim RDW_Username As String = ""
        Dim RDW_Password As String = ""
        Dim RDW_Klantnummer As String = ""

        Dim DatumTijdRegistratie As DateTime = Now
        FixKentekenVerkort(kentekenVerkort)

        ' -------------------------------------------------------------------------
        ' Ophalen RDW authorisatie gegeven uit PMM Pakket, tabel RDWDienst
        ' -------------------------------------------------------------------------
        If provider = -1 Then
            RDW_Provider = m_RDW_Vast.ProviderPreference
        Else
            RDW_Provider = provider
        End If
        Select Case RDW_Provider
            Case Global.Prinevia.RDW.RDW_Provider.RDC ' Direct
                RDW_Username = m_RDW_Vast.RDC_Gateway_Username
                RDW_Password = m_RDW_Vast.RDC_Gateway_Password
                RDW_Klantnummer = m_RDW_Vast.RDC_OKRDeelnemersnr
            Case Global.Prinevia.RDW.RDW_Provider.VWE ' VWE
                RDW_Username = m_RDW_Vast.VWE_UserName
                RDW_Password = m_RDW_Vast.VWE_UserPassword
                RDW_Klantnummer = m_RDW_Vast.VWE_UserNumber
        End Select

        Dim dataOKROpvoeren As New dataOKR_opvoerenTellerstandOnderhoud
        With dataOKROpvoeren.Aanvraag
            .Kenteken = kentekenVerkort

            ' The unit is always kilometers, whatever the caller's counter uses.
            .TellerEenheid = RDW_TellerstandEenheid.kilometers

            .Tellerstand = tellerstand
            .RDCNummer = RDW_Klantnummer
            ' The company number comes from the settings whichever provider was chosen.
            .RDWBedrijfsnummer = m_RDW_Vast.RDW_BedrijfsnrOrb


            .DatumTijdRegistratie = DatumTijdRegistratie
            If isSchade Then
                .Broncode = RDW_OKRBroncode.SCH
            Else
                .Broncode = RDW_OKRBroncode.ROB
            End If

        End With

        Dim resRDW = m_rdwDiensten.dienstOKR_opvoerenTellerstandOnderhoud(dataOKROpvoeren, RDW_Provider, RDW_Username, RDW_Password)
        If resRDW.OK Then
            With dataOKROpvoeren.Antwoord
                statusMessage = .RDWMelding

                ' Wegschrijven naar de database
                UpdateDBKilometerstand(kentekenVerkort, tellerstand)
                ' This answer carries no history, so a single row with the submitted reading is
                ' appended instead of replacing the plate's rows.
                UpdateNAPXMLTable(kentekenVerkort, tellerstand, DatumTijdRegistratie)
            End With
            result = resRDW.OK

        Else
            statusMessage = resRDW.Message
            result = False

        End If

        Return result
    End Function

    ''' <summary>
    ''' True only when NAPXML holds a row for this plate with exactly this reading; a zero or
    ''' negative reading returns False without a query.
    ''' </summary>
    Public Function checkOKRIsUpdated(ByVal kentekenVerkort As String, tellerstand As Integer) As Boolean
        Dim retval As Boolean = False
        FixKentekenVerkort(kentekenVerkort)
        If tellerstand > 0 Then
            Dim sqlQuery As New ExtSqlCommand("SELECT nap_Kentekenverkort, nap_Datum, nap_Kilometerstand, nap_TellerVervangen, nap_EigenStand FROM NAPXML WHERE (nap_Kentekenverkort = @kenteken) AND (nap_Kilometerstand = @kmstand)", False, m_connectionString)
            sqlQuery.AddSqlParameter("kenteken", kentekenVerkort.Trim.Replace("-", ""))
            sqlQuery.AddSqlParameter("kmstand", tellerstand)
            If sqlQuery.GetFirstDataRow IsNot Nothing Then
                retval = True
            End If
        End If
        Return retval
    End Function

    ''' <summary>
    ''' Raised by UpdateDBKilometerstand after its database step, also when no row changed because
    ''' no plate matched or the reading was not positive.
    ''' </summary>
    Public Event UpdateKilometerstand(kilometerstand As Integer, kentekenVerkort As String)
    ''' <summary>
    ''' Writes the reading to the kenteken table and raises UpdateKilometerstand. Any exception
    ''' returns False and skips the event; the callers shown ignore the result.
    ''' </summary>
    Private Function UpdateDBKilometerstand(kentekenverkort As String, kilometerstand As Integer) As Boolean
        Try
            FixKentekenVerkort(kentekenverkort)
            Using sqlcon As New ExtSqlConnection(m_connectionString)
                Dim dr As DataRow
                Dim extds As ExtDataSet
                Dim sqlQuery As New ExtSqlCommand(sqlcon, "Select * FROM kenteken WHERE ken_KentekenVerkort = @kenteken")
                sqlQuery.AddSqlParameter("kenteken", kentekenverkort.Trim.Replace("-", ""))
                extds = sqlQuery.GetExtDataSet
                If extds IsNot Nothing Then
                    With extds.Tables(0)
                        ' Zero or several matching plates leave the table untouched.
                        If .Rows.Count = 1 Then
                            dr = .Rows(0)
                            ' A zero or negative reading leaves the stored value as it is,
                            ' although Update and the event still run.
                            If kilometerstand > 0 Then
                                dr("ken_Kilometerstand") = kilometerstand
                            End If
                            extds.Update()
                        End If
                    End With
                End If
            End Using
            RaiseEvent UpdateKilometerstand(kilometerstand, kentekenverkort.Trim.Replace("-", ""))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces one plate's NAPXML history: deletes its rows, then inserts one row per
    ''' registration. A plate that is not six characters after dash removal, or a Nothing or empty
    ''' list, leaves the existing history in place.
    ''' </summary>
    Private Sub UpdateNAPXMLTable(kentekenverkort As String, ByRef kilometerRegistraties As List(Of RDW_KilometerRegistratie))
        FixKentekenVerkort(kentekenverkort)
        ' NAPXML weer bijwerken
        ' Tabel overschrijven met nieuwe kentekens en kilometerstanden
        If kentekenverkort.Length = 6 AndAlso Not kilometerRegistraties Is Nothing Then
            If kilometerRegistraties.Count > 0 Then
                Using sqlcon As New ExtSqlConnection(m_connectionString)
                    Dim extds As ExtDataSet
                    ' The delete and the inserts share one transaction, committed only after the
                    ' inserts are saved.
                    sqlcon.BeginTransaction()
                    Dim sqlQuery As New ExtSqlCommand(sqlcon, "DELETE FROM NAPXML WHERE nap_Kentekenverkort = @kenteken")
                    sqlQuery.AddSqlParameter("kenteken", kentekenverkort)
                    sqlQuery.ExecuteNonQuery()

                    ' The table is loaded to get an editable DataTable with its schema; only new
                    ' rows are added to it, so Update inserts them.
                    Dim sqlQuery2 As New ExtSqlCommand(sqlcon, "Select * FROM NAPXML")
                    extds = sqlQuery2.GetExtDataSet
                    For Each kmR In kilometerRegistraties
                        Dim dr As DataRow = extds.Tables(0).NewRow
                        dr("nap_Kentekenverkort") = kentekenverkort
                        ' Only the date part is stored, which is enough for the same-day check in
                        ' CheckKilometerstand.
                        dr("nap_Datum") = kmR.DatumMutatie.Date
                        dr("nap_Kilometerstand") = CInt(kmR.KilometerStand)
                        dr("nap_TellerVervangen") = kmR.Tellervervanging
                        dr("nap_EigenStand") = kmR.EigenStand
                        extds.Tables(0).Rows.Add(dr)
                    Next
                    extds.Update()

                    sqlcon.CommitTransaction()
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends one row and keeps the existing history. TOP(1) loads at most one row, enough to get
    ''' the table's schema.
    ''' </summary>
    Private Sub UpdateNAPXMLTable(kentekenverkort As String, Kilometerstand As Integer, Datum As Date)
        FixKentekenVerkort(kentekenverkort)
        ' NAPXML weer bijwerken
        ' Tabel overschrijven met nieuwe kentekens en kilometerstanden
        If kentekenverkort.Length = 6 AndAlso Kilometerstand > 0 Then
            Using sqlcon As New ExtSqlConnection(m_connectionString)
                sqlcon.BeginTransaction()
                Dim sqlQuery2 As New ExtSqlCommand(sqlcon, "Select top(1) * FROM NAPXML")
                Dim extds As ExtDataSet = sqlQuery2.GetExtDataSet
                Dim dr As DataRow = extds.Tables(0).NewRow
                dr("nap_Kentekenverkort") = kentekenverkort
                dr("nap_Datum") = Datum
                dr("nap_Kilometerstand") = Kilometerstand
                ' A reading sent from here is stored as the vehicle's own reading with no counter
                ' replacement.
                dr("nap_TellerVervangen") = False
                dr("nap_EigenStand") = True
                extds.Tables(0).Rows.Add(dr)
                extds.Update()
                sqlcon.CommitTransaction()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Reads the newest NAPXML row by nap_Datum. A row dated today gives VandaagReedsOpgevoerd
    ''' before any reading is compared; otherwise a stored reading at or above the new one, such as
    ''' 50000 against 49000 or 50000, gives KilometerstandAfwijkend.
    ''' </summary>
    Public Function CheckKilometerstand(kentekenverkort As String, kilometerstand As String) As StatusNAPKilometerCheck
        CheckKilometerstand = StatusNAPKilometerCheck.OK
        FixKentekenVerkort(kentekenverkort)
        Dim sqlQuery As New ExtSqlCommand("SELECT * FROM NAPXML WHERE nap_Kentekenverkort = @kenteken ORDER BY nap_Datum DESC", False, m_connectionString)
        sqlQuery.AddSqlParameter("kenteken", kentekenverkort)
        Dim dr As DataRow = sqlQuery.GetFirstDataRow
        If dr IsNot Nothing Then
            ' .Date drops the time, so full timestamps from the OKR path and date-only NAP rows
            ' compare alike.
            If CDate(dr("nap_Datum")).Date = Now.Date Then
                Return StatusNAPKilometerCheck.VandaagReedsOpgevoerd
            ElseIf CInt(dr("nap_Kilometerstand")) >= kilometerstand Then
                Return StatusNAPKilometerCheck.KilometerstandAfwijkend
            End If
        End If
        Return CheckKilometerstand
    End Function

#End Region
#End Region

#Region "Nieuwe Interface VB6"

    ''' <summary>
    ''' Must run before any service method. ServicePointManager is process-wide, so forcing TLS 1.2
    ''' here affects every connection in the process. Calling it again replaces both service
    ''' objects.
    ''' </summary>
    Public Sub Initialize(connectionstring As String, pathTempFiles As String, testMode As Boolean)

        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        m_connectionString = connectionstring
        m_pathTempFiles = pathTempFiles
        m_testMode = testMode

        ' Built after the connection string is stored because the settings are read through it.
        m_RDW_Vast = New cRDWVast(m_connectionString)
        m_rdwDiensten = New Diensten(m_testMode, m_pathTempFiles)

    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Returns the default when CType throws, as for text that is not a number; Nothing converts
    ''' without throwing to the type's zero value.
    ''' </summary>
    Private Function TryCastDefault(Of T)(value As Object, [default] As T) As T
        Try
            Return CType(value, T)
        Catch ex As Exception
            Return [default]
        End Try
    End Function

    ''' <summary>
    ''' Null or empty plates stay unchanged; any other value loses every dash, so "AB-12-CD" becomes
    ''' "AB12CD".
    ''' </summary>
    Private Sub FixKentekenVerkort(ByRef kenteken As String)
        If Not String.IsNullOrEmpty(kenteken) Then
            kenteken = kenteken.Replace("-", "")
        End If
    End Sub

#End Region

End Class
