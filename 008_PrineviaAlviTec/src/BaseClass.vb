' Keeps a workshop order in a local SQL database in step with its counterpart on a cloud SOAP web
' service, for COM clients. A caller sets ConnectionString, Username and Password, then calls
' OpenWorkorder, which loads the linked cloud order into m_Workorder and remembers the order and
' branch numbers. UpdateWorkorder then copies cloud changes to the database, or UpdateCloud copies
' the database into the in-memory order. CloseWorkorder sends the order to the service and clears
' that state. m_VB6Mode picks which pair of header and detail tables every database path uses.
' Lines on both sides are paired by the part of a "regel-id;hex ticks" reference before the
' semicolon.
Option Explicit On
Option Strict On
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Web.Services.Protocols
Imports System.Runtime.InteropServices

Imports Prinevia.Generic
Imports Prinevia.AlviTec.wrAlviTec
Imports Prinevia.QuickORM
''' <summary>
''' COM registration with a generated class interface lets COM clients create this class and call
''' its public members. vb6_GetNewLines returns an array rather than a List, which those clients can
''' consume.
''' </summary>
<ComVisible(True)>
<ComClass()>
Public Class BaseClass

#Region " Declares "
    ''' <summary>
    ''' Default service endpoint. The constructor applies it, and the URL setter applies it again
    ''' whenever it receives an empty value.
    ''' </summary>
    Private Const c_AlviTecURL As String = "https://cloud.satorholding.com/v1/cloud.asmx"
    Private Const c_MGUser = ""
    Private Const c_MGPassword = ""

    ''' <summary>
    ''' Connection string for every ExtSqlCommand in this class. None of the database methods check
    ''' it, so it has to be set before OpenWorkorder or any sync call.
    ''' </summary>
    Private m_ConnectionString As String = ""
    ''' <summary>
    ''' Credentials object handed to every cloud call. The Username and Password properties edit its
    ''' fields in place, so a change takes effect on the next call without recreating anything.
    ''' </summary>
    Private m_AlviTecUser As New User
    ''' <summary>
    ''' Single web service proxy shared by all cloud calls. The constructor gives it a 60000 ms (60
    ''' second) timeout and the default endpoint.
    ''' </summary>
    Private WithEvents m_AlviTecCloud As New Cloud

    ''' <summary>
    ''' The order currently open, or Nothing. OpenWorkorder sets it, and CloseWorkorder and
    ''' vb6_DeleteWorkorder clear it. GetNewLines, UpdateWorkorder, UpdateCloud, the vb6_ status
    ''' methods and FindInWorkorder all read it.
    ''' </summary>
    Private m_Workorder As WorkOrder = Nothing
    ''' <summary>
    ''' -1 marks "no order open", both at the start and after a close or delete. The public guards
    ''' test &lt;&gt; 0, which -1 passes, so they also check m_Workorder. The database helpers test
    ''' &gt; 0 and skip their writes while it is -1.
    ''' </summary>
    Private m_Ordernr As Integer = -1
    ''' <summary>
    ''' Branch number that is paired with m_Ordernr in the WHERE clause of the helper queries. It is
    ''' reset to 0 together with m_Ordernr.
    ''' </summary>
    Private m_Filiaalnr As Integer = 0

    ''' <summary>
    ''' Internal article number that marks a detail row with regelsoort "A" as a labour line during
    ''' sync. With the default of 0, only rows whose internal article number reads "0" match it.
    ''' </summary>
    Private m_InternArtikelNummerArbeid As Integer = 0
    ''' <summary>
    ''' True uses WerkOrderHeader and WerkOrderDetail, with references stored in
    ''' wod_AlvitecReferentie. False uses OrderHeader and OrderDetail, where od_UniqueID serves as
    ''' the regel-id.
    ''' </summary>
    Private m_VB6Mode As Boolean = True
#End Region

#Region " Properties "
    Public Property ConnectionString As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Written into the shared credentials object, so the new name is used by the next cloud call.
    ''' </summary>
    Public Property Username As String
        Get
            Return m_AlviTecUser.userName
        End Get
        Set(value As String)
            m_AlviTecUser.userName = value
        End Set
    End Property

    Public Property Password As String
        Get
            Return m_AlviTecUser.passWord
        End Get
        Set(value As String)
            m_AlviTecUser.passWord = value
        End Set
    End Property

    ''' <summary>
    ''' The getter reads straight from the proxy, so it reports the endpoint actually in use,
    ''' including the default set by the constructor.
    ''' </summary>
    Public Property URL As String
        Get
            Return m_AlviTecCloud.Url
        End Get
        Set(value As String)
            ' Nothing or an empty string falls back to the default endpoint, so assigning "" from
            ' a COM client restores the standard address instead of clearing it.
            If String.IsNullOrEmpty(value) Then
                ' Gebruik default  value
                value = c_AlviTecURL
            End If
            m_AlviTecCloud.Url = value
        End Set
    End Property

    Public Property InternArtikelnummerArbeid As Integer
        Get
            Return m_InternArtikelNummerArbeid
        End Get
        Set(value As Integer)
            m_InternArtikelNummerArbeid = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the cloud UID of the open order, or 0 when no order is open. For an order not yet
    ''' created in the cloud, it is the UID on the new WorkOrder object, which StoreCloudWorkorder
    ''' replaces with the id that CreateWorkOrder returns.
    ''' </summary>
    Public ReadOnly Property WorkorderID As Integer
        Get
            If m_Workorder IsNot Nothing Then
                Return m_Workorder.UID
            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Decides which header and detail tables every query, update and delete uses, so it has to be
    ''' chosen before OpenWorkorder. Switching it while an order is open makes later calls use a
    ''' different table layout from the one the order was opened with.
    ''' </summary>
    Public Property VB6_Mode As Boolean
        Get
            Return m_VB6Mode
        End Get
        Set(value As Boolean)
            m_VB6Mode = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Starts with blank credentials, so Username and Password have to be set before the first
    ''' cloud call.
    ''' </summary>
    Sub New()
        ' Stel gebruiker in
        m_AlviTecUser.userName = ""
        m_AlviTecUser.passWord = ""

        ' Stel webservice in
        m_AlviTecCloud.Timeout = 60000
        m_AlviTecCloud.Url = c_AlviTecURL
    End Sub

    ' Haalt het alvitec werkorder ID op voor de opgegeven werkorder.
    Public Function GetAlvitecWorkorderID(ByRef werkordernummer As Integer, Optional ByVal filiaalnr As Integer = 0) As Integer
        ' Reads WerkOrderHeader regardless of m_VB6Mode. It returns woh_AlvitecID from the first
        ' row for this branch and order, or -1 when no such row exists. This keeps "linked to
        ' nothing" (0) apart from "no local order" (-1).
        Dim result = -1

        Dim sqlcmd As New ExtSqlCommand("SELECT woh_AlvitecID FROM WerkOrderHeader WHERE woh_Filiaalnr = @filiaalnr AND woh_Ordernr = @werkordernummer", False, m_ConnectionString)
        sqlcmd.AddSqlParameter("filiaalnr", filiaalnr)
        sqlcmd.AddSqlParameter("werkordernummer", werkordernummer)
        Dim dr As DataRow = sqlcmd.GetFirstDataRow
        If dr IsNot Nothing Then
            result = CInt(dr("woh_AlvitecID"))
        End If

        Return result
    End Function

    ' Haalt alle werkorderstatussen op
    Public Sub GetWorkorderStatusus()
        m_AlviTecCloud.GetStatusCodes(m_AlviTecUser)
        m_AlviTecCloud.GetStatusCodeTypes(m_AlviTecUser)
    End Sub

    ' Opent de werkorder met het alfanummerieke werkordernummer
    Public Function OpenWorkorder(ByRef ordernr As Integer, filiaalnr As Integer) As Boolean
        ' GetCloudWorkorder returns Nothing when no header row exists or a non-404 error occurs.
        ' It returns a new WorkOrder when the order is unlinked or the service answers 404, and
        ' otherwise the order fetched from the service.
        m_Workorder = GetCloudWorkorder(ordernr, filiaalnr)

        ' Zet de opgehaalde werkorder als readonly
        If m_Workorder IsNot Nothing AndAlso m_Workorder.UID > 0 Then
            ' Only an order that already exists in the cloud (UID > 0) is locked. SetReadOnly
            ' fetches and updates its own copy, so m_Workorder keeps the status it was loaded
            ' with, and StoreCloudWorkorder later turns a status of 1 back to 0.
            SetReadOnly(m_Workorder.UID)
        End If

        ' The numbers are kept even when the fetch failed. Every later public method also checks
        ' m_Workorder, so a failed open still leaves nothing to sync.
        m_Ordernr = ordernr
        m_Filiaalnr = filiaalnr
        ' True means an object is available, which may be a new empty order rather than one read
        ' from the service.
        Return m_Workorder IsNot Nothing
    End Function
    ''' <summary>
    ''' Same call as OpenWorkorder, under the vb6_ name used by the COM callers.
    ''' </summary>
    Public Function vb6_OpenWorkorder(ByRef ordernr As Integer, filiaalnr As Integer) As Boolean
        Return OpenWorkorder(ordernr, filiaalnr)
    End Function

    ' Geeft alle nog niet naar de cloud verzonden regels terug
    Public Function GetNewLines() As List(Of AlvitecItem)
        ' Collects the lines of the open order that have no reference yet. Each gets a fresh
        ' reference on both the returned item and the order line, and the stamped reference makes
        ' a later call skip those lines. With no order open, the result is an empty list.
        Dim result As New List(Of AlvitecItem)
        If m_Workorder IsNot Nothing Then
            ' Controleer de onderdelen
            If m_Workorder.ListParts IsNot Nothing Then
                For Each part In m_Workorder.ListParts
                    ' Onderdelen die aan topmecreferentie gekoppeld zijn hebben een internal reference.
                    ' Onderdelen zonder topmecreferentie zijn nog niet naar Alvitec verzonden.
                    If part.internalReference = "" Then
                        ' The item copies the part's amount, group, number, brand, description,
                        ' remark and price. IsArbeid False and an internal article number of 0
                        ' mark it as a part.
                        Dim item As New AlvitecItem

                        ' Vul de velden
                        item.Aantal = CDbl(part.Amount)
                        item.Artikelgroep = part.ArticleGroup
                        item.Artikelnummer = part.ArticleNumber
                        item.InternArtikelnummer = 0
                        item.IsArbeid = False
                        item.Merk = part.Brand
                        item.Omschrijving = part.Description
                        item.Opmerking = part.Remark
                        item.Prijs = CDbl(part.Price)

                        ' Stel de referentie in
                        Dim referentieID As String = Guid.NewGuid.ToString("N")
                        ' The reference is a 32-digit hex GUID without hyphens, then a semicolon,
                        ' then the current local DateTime ticks in uppercase hex.
                        ' GetRegelIDFromReference compares only the GUID half, so the timestamp
                        ' can change without breaking the link.
                        Dim referentieTimestamp As String = Now.Ticks.ToString("X")
                        item.Referentie = referentieID & ";" & referentieTimestamp
                        ' Writing the same reference onto the order line links it to the returned
                        ' item. The change stays in m_Workorder until StoreCloudWorkorder sends
                        ' the lists to the service.
                        part.internalReference = item.Referentie


                        result.Add(item)
                    End If
                Next
            End If

            ' Controleer de arbeidsregels
            If m_Workorder.ListLabours IsNot Nothing Then
                For Each labour In m_Workorder.ListLabours
                    If labour.internalReference = "" Then
                        Dim item As New AlvitecItem
                        item.Artikelgroep = ""
                        item.Artikelnummer = ""

                        ' Labour lines carry no article number. The skill level, when present, is
                        ' passed on as the internal article number, and otherwise 0 is used.
                        If labour.skillLevel.HasValue Then
                            item.InternArtikelnummer = labour.skillLevel.Value
                        Else
                            item.InternArtikelnummer = 0
                        End If

                        item.IsArbeid = True
                        item.Merk = ""
                        item.Omschrijving = labour.description
                        item.Opmerking = ""

                        Dim referentieID As String = Guid.NewGuid.ToString("N")
                        Dim referentieTimestamp As String = Now.Ticks.ToString("X")
                        item.Referentie = referentieID & ";" & referentieTimestamp
                        labour.internalReference = item.Referentie

                        ' timeUnits is in minutes, and "/" gives a Double, so 90 minutes becomes
                        ' 1.5 hours.
                        item.Aantal = labour.timeUnits / 60   ' minuten omzetten naar uren
                        ' The labour price is a line total, so the unit price is the total divided
                        ' by the hours: a price of 75 over 1.5 hours gives 50. Zero minutes leaves
                        ' the price at 0 instead of dividing by zero.
                        If item.Aantal <> 0 Then
                            item.Prijs = CDbl(FixDBNullDecimal(labour.price, 0)) / item.Aantal
                        Else
                            item.Prijs = 0
                        End If

                        result.Add(item)
                    End If
                Next
            End If
        End If

        ' Geef de nieuwe regels terug
        Return result
    End Function

    ' Geeft alle nog niet naar de cloud verzonden regels terug
    Public Function vb6_GetNewLines() As AlvitecItem()
        ' Returns the same lines as GetNewLines, with the same reference stamping, as an array for
        ' COM clients. Calling both stamps the lines once, because the second call finds them
        ' already referenced.
        Dim list As List(Of AlvitecItem) = GetNewLines()
        Return list.ToArray
    End Function


    ' Werkt de gegevens van de werkorder bij uit de database.
    Public Function UpdateWorkorder() As Boolean
        ' Copies cloud changes into the database (toCloud False). Matched lines are written to
        ' their detail rows, and rows whose line has vanished from the order are deleted. Returns
        ' False when nothing is open or the licence plate is blank.
        Dim result As Boolean = False

        If m_Ordernr <> 0 Then
            If m_Workorder IsNot Nothing Then
                result = UpdateCloudWorkorder(False, m_Workorder, m_Ordernr, m_Filiaalnr)
            End If
        End If

        Return result
    End Function
    Public Function vb6_UpdateWorkorder() As Boolean
        Return UpdateWorkorder()
    End Function

    ' Werkt de gegevens in de cloud bij vanuit de database.
    Public Function UpdateCloud() As Boolean
        ' Rebuilds the in-memory order from the database (toCloud True) without contacting the
        ' service. The result reaches the cloud only through CloseWorkorder, which calls
        ' StoreCloudWorkorder.
        Dim result As Boolean = False

        If m_Ordernr <> 0 AndAlso m_Workorder IsNot Nothing Then
            result = UpdateCloudWorkorder(True, m_Workorder, m_Ordernr, m_Filiaalnr)
        End If

        Return result
    End Function
    Public Function vb6_UpdateCloud() As Boolean
        Return UpdateCloud()
    End Function

    ' Sluit de werkorder, geeft het alvitec ID, en maakt alle gegevens leeg
    Public Function CloseWorkorder() As Integer
        ' Returns the cloud UID after a successful store, and 0 otherwise. When the store fails
        ' the order stays open, so the caller can call CloseWorkorder again.
        Dim result As Integer = 0

        ' Sla de gegevens op
        If m_Ordernr <> 0 AndAlso m_Workorder IsNot Nothing Then
            If StoreCloudWorkorder(m_Workorder, m_Ordernr, m_Filiaalnr) Then
                ' Verwijder de gegevens
                result = m_Workorder.UID
                m_Ordernr = -1
                m_Filiaalnr = 0
                m_Workorder = Nothing
            End If
        End If

        Return result
    End Function
    Public Function vb6_CloseWorkorder() As Integer
        Return CloseWorkorder()
    End Function

    ''' <summary>
    ''' Deletes the open order from the service. An order never created there (UID not above 0)
    ''' counts as deleted without a call. State is cleared only when the result is True, so a failed
    ''' delete leaves the order open.
    ''' </summary>
    Public Function vb6_DeleteWorkorder() As Boolean
        Dim result As Boolean = False

        If m_Ordernr <> 0 Then
            If m_Workorder IsNot Nothing Then
                If m_Workorder.UID > 0 Then
                    result = DeleteWorkorder(m_Workorder.UID)
                Else
                    result = True
                End If
            End If
        End If

        If result Then
            m_Ordernr = -1
            m_Filiaalnr = 0
            m_Workorder = Nothing
        End If

        Return result
    End Function

    ' Zet de werkorder op verwijderd
    Public Sub vb6_SetArchived()
        ' Changes only the in-memory status, to the value that SetArchived uses. It reaches the
        ' service on the next StoreCloudWorkorder, which resets only a status of 1 and so keeps
        ' this 2.
        If m_Ordernr <> 0 Then
            If m_Workorder IsNot Nothing Then
                m_Workorder.statusCodeID = 2
            End If
        End If
    End Sub


    ' Zet de werkorder op uitgeleverd
    Public Function vb6_SetReadOnly() As Boolean
        ' Writes the read-only status to the service at once, through SetReadOnly on a freshly
        ' fetched copy, and leaves m_Workorder's own statusCodeID unchanged. Returns False when
        ' nothing is open or the order has no cloud UID.
        Dim result As Boolean = False

        If m_Ordernr <> 0 Then
            If m_Workorder IsNot Nothing Then
                If m_Workorder.UID > 0 Then
                    result = SetReadOnly(m_Workorder.UID)
                End If
            End If
        End If

        Return result
    End Function

    ' Zet de werkorder op bewerkbaar
    Public Function vb6_SetEditable() As Boolean
        ' Mirrors vb6_SetReadOnly but uses SetEditable. Again, only the service copy changes.
        Dim result As Boolean = False

        If m_Ordernr <> 0 Then
            If m_Workorder IsNot Nothing Then
                If m_Workorder.UID > 0 Then
                    result = SetEditable(m_Workorder.UID)
                End If
            End If
        End If

        Return result
    End Function

    ' Haalt de cloudwerkorder op.
    ' Als de database geen koppeling met de cloud heeft, wordt een lege workorder teruggeven.
    Public Function GetCloudWorkorder(ByRef ordernr As Integer, ByVal filiaalnr As Integer) As WorkOrder
        ' Reads the link column from the header table that m_VB6Mode selects. A missing header row
        ' leaves the result Nothing. A link of 0 gives a new WorkOrder, which StoreCloudWorkorder
        ' will create. Any other value is fetched from the service.
        Dim result As WorkOrder = Nothing

        Try
            If m_VB6Mode Then
                ' Topmecnummer bepalen
                Dim sqlcmd As New ExtSqlCommand("SELECT woh_AlvitecID FROM WerkOrderHeader WHERE woh_Filiaalnr = @filiaalnr AND woh_Ordernr = @ordernr", False, m_ConnectionString)
                sqlcmd.AddSqlParameter("filiaalnr", filiaalnr)
                sqlcmd.AddSqlParameter("ordernr", ordernr)
                Dim dr As DataRow = sqlcmd.GetFirstDataRow
                If dr IsNot Nothing Then
                    ' CInt is applied to the raw column value, so this branch expects
                    ' woh_AlvitecID to hold a number.
                    If CInt(dr("woh_AlvitecID")) <> 0 Then
                        ' Werkorder ophalen.
                        result = m_AlviTecCloud.GetWorkOrder(CInt(dr("woh_AlvitecID")), m_AlviTecUser)
                    Else
                        ' Nieuwe werkorder
                        result = New WorkOrder
                    End If
                End If
            Else
                ' Topmecnummer bepalen
                Dim sqlcmd As New ExtSqlCommand("SELECT oh_AlvitecID FROM OrderHeader WHERE oh_Filiaalnr = @filiaalnr AND oh_Ordernr = @ordernr", False, m_ConnectionString)
                sqlcmd.AddSqlParameter("filiaalnr", filiaalnr)
                sqlcmd.AddSqlParameter("ordernr", ordernr)
                Dim dr As DataRow = sqlcmd.GetFirstDataRow
                If dr IsNot Nothing Then
                    ' Unlike the legacy branch, a NULL oh_AlvitecID counts as 0 here, meaning a new
                    ' cloud order.
                    If FixDBNullInt(dr("oh_AlvitecID"), 0) <> 0 Then
                        ' Werkorder ophalen.
                        result = m_AlviTecCloud.GetWorkOrder(FixDBNullInt(dr("oh_AlvitecID"), 0), m_AlviTecUser)
                    Else
                        ' Nieuwe werkorder
                        result = New WorkOrder
                    End If
                End If
            End If
        Catch ex As SystemException
            ' A message containing "404" is treated as a missing cloud order and yields a new
            ' WorkOrder, so the next close creates a new cloud order. Any other SystemException
            ' shows a modal message and leaves the result Nothing, which makes OpenWorkorder
            ' return False.
            If ex.Message.Contains("404") Then
                'Cloudwerkorder niet gevonden
                result = New WorkOrder
            Else
                ' Algemene fout
                MsgBox("Er is een fout opgetreden bij" & vbNewLine &
                       "het ophalen van de Alvitec werkorder." & vbNewLine &
                       "Melding:" & vbNewLine & ex.Message,
                       MsgBoxStyle.Exclamation)
            End If
        End Try

        Return result
    End Function

    ' Slaat de werkorder op in de cloud.
    ' Bij eerste Store wordt tevens het cloudnummer opgehaald.
    Public Function StoreCloudWorkorder(ByRef workorder As WorkOrder, ByRef ordernr As Integer, filiaalnr As Integer) As Boolean
        ' Updates an existing cloud order or creates a new one. If a service call throws, it shows
        ' a message box and returns False. Afterwards it refreshes the reference timestamps in the
        ' database, whatever the outcome.
        Dim result As Boolean = False

        ' A UID above 0 means the service already holds this order. Otherwise the order is
        ' created, and the id the service returns becomes its UID.
        If workorder.UID > 0 Then
            ' Werkorder is al aangemaakt
            Try
                ' Beëindigde werkorders worden gewoon weer open gezet (definitie m_topmecwerkorderID)
                If m_Workorder.statusCodeID = 1 Then
                    ' A read-only order (status 1, as SetReadOnly sets on open) is put back to 0
                    ' before sending. The check reads m_Workorder, which is the same object that
                    ' CloseWorkorder passes in as workorder.
                    m_Workorder.statusCodeID = 0
                End If

                ' Update gehele werkorder
                m_AlviTecCloud.UpdateWorkOrder(workorder, workorder.UID, m_AlviTecUser)

                ' Update partslist
                m_AlviTecCloud.UpdateWorkOrderPartCollection(workorder.ListParts, workorder.UID, m_AlviTecUser)

                ' Update labourlist
                m_AlviTecCloud.UpdateWorkOrderLabourCollection(workorder.ListLabours, workorder.UID, m_AlviTecUser)

                ' Reached only after the header, parts and labour updates have all returned. The
                ' first one that throws skips the rest and leaves result False.
                result = True
            Catch ex As Exception
                MsgBox("De Alvitec werkorder kon niet worden bijgewerkt." & vbNewLine &
                       vbNewLine &
                       "Melding:" & vbNewLine &
                       ex.Message,
                       MsgBoxStyle.Exclamation)
            End Try
        Else
            ' Werkorder is nog niet aangemaakt
            Try
                ' Werkorder aanmaken
                workorder.UID = m_AlviTecCloud.CreateWorkOrder(workorder, m_AlviTecUser)
                ' The new cloud id is kept only on the object. CloseWorkorder hands it back to the
                ' caller, and this method does not write it to woh_AlvitecID or oh_AlvitecID.
                result = (workorder.UID > 0)
            Catch ex As Exception
                MsgBox("De Alvitec werkorder kon niet worden aangemaakt." & vbNewLine &
                       vbNewLine &
                       "Melding:" & vbNewLine &
                       ex.Message,
                       MsgBoxStyle.Exclamation)
            End Try
        End If

        ' Runs after both branches, regardless of result, and uses the open order's numbers rather
        ' than the parameters. In VB6 mode it restamps each linked detail row with its TmsUpdate;
        ' otherwise it touches nothing.
        If m_Ordernr > 0 Then
            UpdateDBAlvitecReferences(m_Ordernr, m_Filiaalnr)
        End If

        Return result
    End Function

    ' Zet de opgegeven Werkorder ID als uitgeleverd
    Public Function SetReadOnly(ByVal alvitecWorkorderID As Integer) As Boolean
        ' Fetches the current cloud copy, sets status 1 on it and sends it back. The fetch sits
        ' outside the Try, so an error there propagates to the caller, while a failed update only
        ' returns False.
        Dim result As Boolean = False

        ' Haal de betreffende werkorder op
        Dim cloudWorkorder As WorkOrder = m_AlviTecCloud.GetWorkOrder(alvitecWorkorderID, m_AlviTecUser)
        If cloudWorkorder IsNot Nothing Then
            cloudWorkorder.statusCodeID = 1
            Try
                ' Update gehele werkorder
                m_AlviTecCloud.UpdateWorkOrder(cloudWorkorder, alvitecWorkorderID, m_AlviTecUser)

                result = True
            Catch ex As Exception

            End Try
        End If

        Return result
    End Function

    ' Zet de opgegeven Werkorder ID als editable.
    Public Function SetEditable(ByVal alvitecWorkorderID As Integer) As Boolean
        ' Same steps as SetReadOnly, with status 0.
        Dim result As Boolean = False

        ' Haal de betreffende werkorder op
        Dim cloudWorkorder As WorkOrder = m_AlviTecCloud.GetWorkOrder(alvitecWorkorderID, m_AlviTecUser)
        If cloudWorkorder IsNot Nothing Then
            cloudWorkorder.statusCodeID = 0
            Try
                ' Update gehele werkorder
                m_AlviTecCloud.UpdateWorkOrder(cloudWorkorder, alvitecWorkorderID, m_AlviTecUser)

                result = True
            Catch ex As Exception

            End Try
        End If

        Return result
    End Function

    ' Zet de opgegeven Werkorder ID als archived
    Public Function SetArchived(ByVal alvitecWorkorderID As Integer) As Boolean
        ' Same steps as SetReadOnly, with status 2.
        Dim result As Boolean = False

        ' Haal de betreffende werkorder op
        Dim cloudWorkorder As WorkOrder = m_AlviTecCloud.GetWorkOrder(alvitecWorkorderID, m_AlviTecUser)
        If cloudWorkorder IsNot Nothing Then
            cloudWorkorder.statusCodeID = 2
            Try
                ' Update gehele werkorder
                m_AlviTecCloud.UpdateWorkOrder(cloudWorkorder, alvitecWorkorderID, m_AlviTecUser)

                result = True
            Catch ex As Exception

            End Try
        End If

        Return result
    End Function

    ' Verwijder de opgegeven werkorder uit de cloud
    Public Function DeleteWorkorder(ByVal alvitecWorkorderID As Integer) As Boolean
        ' Returns the service's own answer, and any exception counts as False.
        Dim result As Boolean = False
        Try
            'Verwijder Werkorder
            result = m_AlviTecCloud.DeleteWorkOrder(alvitecWorkorderID, m_AlviTecUser)
        Catch ex As Exception
        End Try

        Return result
    End Function

    ' Werkt de Alvitec referenties bij in de database adhv de Werkorderdetails
    Public Function UpdateDBAlvitecReferences(ByRef ordernr As Integer, ByRef filiaalnr As Integer) As Boolean
        ' In VB6 mode, each linked detail row keeps its regel-id, and the timestamp half of its
        ' reference is replaced by the row's TmsUpdate in hex ticks. Rows without a valid regel-id
        ' get an empty reference. In the other mode it returns True without touching the database.
        Dim result As Boolean
        If m_VB6Mode Then
            result = False

            ' Maak de dataset
            Dim sql As String = ""
            AddStr(sql, "SELECT     wod_AlvitecReferentie, TmsUpdate, wod_Filiaalnr, wod_Ordernr, wod_Regelnr")
            AddStr(sql, "FROM         WerkOrderDetail")
            AddStr(sql, "WHERE     (wod_Ordernr = @ordernr) AND (wod_Filiaalnr = @filiaalnr)")
            AddStr(sql, "ORDER BY wod_Regelnr")
            Dim sqlcmd As New ExtSqlCommand(sql, False, m_ConnectionString)
            sqlcmd.AddSqlParameter("ordernr", ordernr)
            sqlcmd.AddSqlParameter("filiaalnr", filiaalnr)
            Dim ds As ExtDataSet = sqlcmd.GetExtDataSet

            ' Voor elke regel een update uitvoeren.
            If ds IsNot Nothing AndAlso ds.DataSet.Tables.Count = 1 Then
                For Each row As DataRow In ds.Tables(0).Rows
                    ' Maak de voorvoegsel
                    Dim referentieID As String
                    If row("wod_AlvitecReferentie").ToString = "" Then
                        referentieID = ""
                    Else
                        ' GetRegelIDFromReference returns "" for any reference that does not split
                        ' into exactly two parts, so malformed values are cleared along with blank
                        ' ones.
                        referentieID = GetRegelIDFromReference(row("wod_AlvitecReferentie").ToString)
                    End If

                    ' Computed for every row, including unlinked ones, so CDate needs a non-null
                    ' TmsUpdate. Example: a stored "id;old" whose TmsUpdate has ticks T becomes
                    ' "id;" followed by T in uppercase hex.
                    Dim referentieTimestamp As String = CDate(row("TmsUpdate")).Ticks.ToString("X")
                    If referentieID = "" Then
                        ' Nog geen referentie in de database
                        row("wod_AlvitecReferentie") = ""
                    Else
                        row("wod_AlvitecReferentie") = referentieID & ";" & referentieTimestamp
                    End If
                Next
                Try
                    ' Writes the changed rows back. An exception here is swallowed and shows only
                    ' as a False result.
                    ds.Update()
                    result = True
                Catch ex As Exception
                    ' Geen rechten?
                End Try
            End If
        Else
            result = True
        End If
        Return result
    End Function

    ' Synchroniseerd de werkorder met de opgegeven database
    Public Function UpdateCloudWorkorder(ByVal toCloud As Boolean, ByRef workorder As WorkOrder, ByRef ordernr As Integer, ByRef filiaalnr As Integer) As Boolean
        ' Beide zijden synchroniseren met databaseinformatie
        ' Bij versturen naar cloud worden nieuwe artikelen in de database gezet
        ' Bij ophalen van de cloud gewijzigde artikelen lokaal bijgewerkt
        Dim result As Boolean
        ' VB6 layout: the header row overwrites the order's header fields. Then every detail row
        ' is compared with the order's parts and labour lines by the regel-id taken from
        ' wod_AlvitecReferentie.
        If m_VB6Mode Then
            ' Workorderrecordset openen
            Dim sqlcmd As New ExtSqlCommand("SELECT * FROM WerkOrderHeader WHERE (woh_Ordernr = @ordernr) AND (woh_Filiaalnr = @filiaalnr)", False, m_ConnectionString)
            sqlcmd.AddSqlParameter("ordernr", ordernr)
            sqlcmd.AddSqlParameter("filiaalnr", filiaalnr)
            Dim dr As DataRow = sqlcmd.GetFirstDataRow
            ' With no header row the lines are left untouched, yet the method still reaches result
            ' = True below.
            If dr IsNot Nothing Then
                ' Kenteken
                workorder.licencePlate = dr("woh_Kenteken").ToString.Trim
                ' A blank licence plate returns False before any line is touched, but after the
                ' plate field has been overwritten.
                If workorder.licencePlate = "" Then
                    Return result
                End If

                ' Klanteninstellingen vullen
                If workorder.Customer Is Nothing Then
                    ' The customer is built from the header only when the order has none, so a
                    ' customer already on the cloud order is kept as it is. Each field is trimmed
                    ' and cut to 50 characters.
                    Dim klant As New Customer
                    klant.AddressLine1 = FixLength(dr("woh_Straat").ToString, 50)
                    klant.AddressLine2 = FixLength(dr("woh_PC_Woonpl").ToString, 50)
                    klant.LastName = FixLength(dr("woh_Klantnaam").ToString, 50)
                    klant.PhoneNumber = FixLength(dr("woh_Telnr").ToString, 50)

                    workorder.Customer = klant
                End If

                ' Orderdatum en laatste mutatie
                workorder.dateCreated = CDate(dr("woh_Orderdatum"))
                workorder.dateModified = CDate(dr("woh_LaatsteMutatiedatum"))

                ' Omschrijvingen
                Dim verrichting1 As String = dr("woh_Verrichting1").ToString.Trim
                Dim verrichting2 As String = dr("woh_Verrichting2").ToString.Trim
                Dim verrichting3 As String = dr("woh_Verrichting3").ToString.Trim
                ' Non-blank verrichtingen are joined with line breaks, and blank ones are skipped.
                ' "A", "", "C" gives "A" and "C" on two lines with no empty line between them. The
                ' result is cut to 255 characters.
                Dim descr As String = verrichting1
                If descr <> "" AndAlso verrichting2 <> "" Then
                    descr = descr & vbNewLine
                End If
                descr = descr & verrichting2
                If descr <> "" AndAlso verrichting3 <> "" Then
                    descr = descr & vbNewLine
                End If
                descr = descr & verrichting3
                workorder.description = FixLength(descr, 255)

                ' Remarks
                Dim klantreferentie As String = ""
                ' The remarks are labelled pieces, joined the same way as the description and cut
                ' to 255 characters.
                Dim remarkKlantreferentie As String = dr("woh_ReferentieKlant").ToString.Trim
                Dim remarkChassisnr As String = FixLength(dr("woh_Chassisnummer").ToString, 30)
                Dim remarkKm As String = dr("woh_KMStand").ToString.Trim
                If remarkKlantreferentie <> "" Then
                    remarkKlantreferentie = "Klantreferentie: " & remarkKlantreferentie
                End If
                If remarkChassisnr <> "" Then
                    remarkChassisnr = "Chassisnummer: " & remarkChassisnr
                End If
                ' A mileage of "0" or blank is left out. Example: reference "X", no chassis and
                ' mileage 12000 give "Klantreferentie: X", a line break, then "Tellerstand:
                ' 12000".
                If remarkKm <> "" AndAlso remarkKm <> "0" Then
                    remarkKm = "Tellerstand: " & remarkKm
                Else
                    remarkKm = ""
                End If

                klantreferentie = remarkKlantreferentie
                If klantreferentie <> "" AndAlso remarkChassisnr <> "" AndAlso klantreferentie <> "" Then klantreferentie = klantreferentie & vbNewLine
                klantreferentie = klantreferentie & remarkChassisnr
                If klantreferentie <> "" AndAlso remarkKm <> "" AndAlso klantreferentie <> "" Then klantreferentie = klantreferentie & vbNewLine
                klantreferentie = klantreferentie & remarkKm

                workorder.remarks = FixLength(klantreferentie, 255)

                ' Diverse velden
                workorder.chassisNumber = FixLength(dr("woh_Chassisnummer").ToString, 30)
                ' CInt is applied to the raw column, so a non-numeric or null mileage throws here.
                workorder.mileage = CInt(dr("woh_KMStand"))
                ' The local order number, as text of up to 50 characters, becomes the order's own
                ' reference.
                workorder.internalReference = FixLength(dr("woh_Ordernr").ToString, 50)


                ' Lijst met arbeidsregels en onderdelen
                Dim labourList As New List(Of WorkOrderLabour)
                ' Both lists start empty and replace the order's arrays at the end, so any cloud
                ' line not added to them disappears from the order.
                Dim partsList As New List(Of WorkOrderPart)
                Dim referentieID As String = ""
                Dim referentieTimestamp As String = ""

                ' Regels aangepast of verwijderd
                Dim sql As String = ""
                ' The RIGHT OUTER JOIN keeps every detail row, even when its article or group is
                ' missing. The article columns are then DBNull and read as "" through ToString.
                AddStr(sql, "SELECT     WerkOrderDetail.wod_Filiaalnr, WerkOrderDetail.wod_Ordernr, WerkOrderDetail.wod_Regelnr, artgroep.artg_Artikelgroep, artgroep.artg_Merk, artike.art_InternArtikelnr, artike.art_artikelnr, ")
                AddStr(sql, "                      WerkOrderDetail.wod_PrijsExclBtw, WerkOrderDetail.wod_Aantal, WerkOrderDetail.wod_Regelsoort, WerkOrderDetail.wod_Omschrijving, ")
                AddStr(sql, "                      WerkOrderDetail.wod_BedragTotaal, WerkOrderDetail.wod_AlvitecReferentie, WerkOrderDetail.wod_InternArtikelnr")
                AddStr(sql, "FROM         artgroep INNER JOIN")
                AddStr(sql, "                      artike ON artgroep.artg_Artikelgroep = artike.art_artikelgroep RIGHT OUTER JOIN")
                AddStr(sql, "                      WerkOrderDetail ON artike.art_InternArtikelnr = WerkOrderDetail.wod_InternArtikelnr")
                AddStr(sql, "WHERE     (WerkOrderDetail.wod_Ordernr = @ordernr) AND (WerkOrderDetail.wod_Filiaalnr = @filiaalnr)")
                AddStr(sql, "ORDER BY WerkOrderDetail.wod_Ordernr, WerkOrderDetail.wod_Regelnr")
                sqlcmd = New ExtSqlCommand(sql, False, m_ConnectionString)
                sqlcmd.AddSqlParameter("ordernr", ordernr)
                sqlcmd.AddSqlParameter("filiaalnr", filiaalnr)
                Dim drs As DataTable = sqlcmd.GetDataTable
                If drs IsNot Nothing Then
                    ' Regels controleren die reeds bestaan
                    ' Onderdelen
                    If workorder.ListParts IsNot Nothing Then
                        ' Each existing part is paired with the first detail row whose regel-id
                        ' matches its own.
                        For Each part In workorder.ListParts
                            ' Record zoeken
                            Dim found As Boolean = False
                            For Each nr As DataRow In drs.Rows
                                If GetRegelIDFromReference(part.internalReference) = GetRegelIDFromReference(nr("wod_AlvitecReferentie").ToString) Then
                                    ' Record bijwerken en toevoegen
                                    found = True
                                    ' Pushing: the database row overwrites the part. If
                                    ' UpdatePartFromDr rejects the row, Exit For leaves with found
                                    ' already True, so the part is added neither here nor below
                                    ' and drops out of the order.
                                    If toCloud Then
                                        ' Naar cloud bijwerken
                                        If Not UpdatePartFromDr(part, nr) Then
                                            ' Fout tijdens bijwerken
                                            Exit For
                                        End If

                                        partsList.Add(part)
                                    Else
                                        ' Bijwerken en niet aan poest toevoegen
                                        Dim b As Boolean = False
                                        ' Pulling: UpdatePartToDr copies the part's values to the
                                        ' detail row, and the part is kept.
                                        UpdatePartToDr(part, nr, b)

                                        ' Toch toevoegen
                                        partsList.Add(part)
                                    End If

                                    ' Regel gevonden, ga naar de volgende part
                                    Exit For
                                End If
                            Next
                            ' An unmatched part is kept when pulling, as a line that exists only
                            ' in the cloud. It is dropped when pushing, since the database then
                            ' decides which lines exist.
                            If Not found Then
                                ' Onbestaande regel toevoegen
                                If Not toCloud Then
                                    partsList.Add(part)
                                End If
                            End If
                        Next
                    End If

                    ' Arbeidsregels
                    If workorder.ListLabours IsNot Nothing Then
                        ' Labour lines are paired with detail rows the same way as parts, with
                        ' UpdateLabourFromDr and UpdateLabourToDr doing the copying.
                        For Each labour In workorder.ListLabours
                            ' Record zoeken
                            Dim found As Boolean = False
                            For Each nr As DataRow In drs.Rows
                                If GetRegelIDFromReference(labour.internalReference) = GetRegelIDFromReference(nr("wod_AlvitecReferentie").ToString) Then
                                    found = True

                                    ' Record bijwerken en toevoegen
                                    If toCloud Then
                                        ' Naar cloud bijwerken
                                        If Not UpdateLabourFromDr(labour, nr) Then
                                            ' Fout tijdens bijwerken
                                            Exit For
                                        End If

                                        labourList.Add(labour)
                                    Else
                                        ' Bijwerken en niet aan poest toevoegen
                                        UpdateLabourToDr(labour, nr)

                                        ' Toch toevoegen
                                        labourList.Add(labour)
                                    End If

                                    ' Regel gevonden, ga naar de volgende part
                                    Exit For
                                End If
                            Next
                            If Not found Then
                                ' Onbestaande regel toevoegen
                                If Not toCloud Then
                                    labourList.Add(labour)
                                End If
                            End If
                        Next
                    End If

                    ' Nieuwe regels toevoegen
                    For Each nr As DataRow In drs.Rows
                        ' In the legacy layout, a row counts as new only while
                        ' wod_AlvitecReferentie is blank. It then gets a fresh GUID, and that GUID
                        ' is written back to the row so the next sync matches the row instead of
                        ' sending it again.
                        If toCloud AndAlso nr("wod_AlvitecReferentie").ToString.Trim = "" Then
                            ' A row counts as labour when its regelsoort is "A" and its internal
                            ' article number equals InternArtikelnummerArbeid. UpdateLabourFromDr
                            ' then also needs "ARBEID" in the description, or the row is skipped.
                            ' All other rows go to UpdatePartFromDr, which accepts text rows (T or
                            ' B) and "A" rows without "ARBEID".
                            If nr("wod_Regelsoort").ToString.ToUpper = "A" AndAlso nr("wod_InternArtikelnr").ToString = m_InternArtikelNummerArbeid.ToString Then
                                ' Addregelsoort arbeid (artikelnr is arbeid)
                                Dim labour As New WorkOrderLabour
                                If UpdateLabourFromDr(labour, nr) Then
                                    ' Referentie verzinnen
                                    referentieID = Guid.NewGuid.ToString("N")
                                    referentieTimestamp = Now.Ticks.ToString("X")
                                    labour.internalReference = referentieID & ";" & referentieTimestamp
                                    ' The row is found by the wod_Regelnr read in this query. That
                                    ' number is still valid because renumbering happens only after
                                    ' the loop.
                                    vb6_UpdateAlvitecReferentieInDB(labour.internalReference, CInt(nr("wod_Regelnr")))
                                    labourList.Add(labour)
                                End If
                            Else
                                ' Add regelsoort artikel
                                Dim part As New WorkOrderPart
                                If UpdatePartFromDr(part, nr) Then
                                    ' Referentie verzinnen
                                    referentieID = Guid.NewGuid.ToString("N")
                                    referentieTimestamp = Now.Ticks.ToString("X")
                                    part.internalReference = referentieID & ";" & referentieTimestamp
                                    vb6_UpdateAlvitecReferentieInDB(part.internalReference, CInt(nr("wod_Regelnr")))
                                    partsList.Add(part)
                                End If
                            End If
                        Else
                            ' Regel nakijken op wijzigingen en referenties
                            If Not toCloud Then
                                ' Check werkorder op deze referentie
                                ' Link tijdens MD updates updateerd de referentie gaat fout
                                If nr("wod_Regelsoort").ToString.ToUpper = "A" AndAlso nr("wod_InternArtikelnr").ToString = m_InternArtikelNummerArbeid.ToString Then
                                    ' Addregelsoort arbeid (artikelnr is arbeid)
                                    Dim found As Boolean = False
                                    ' Pulling: a row stays only if its regel-id appears on a
                                    ' labour line or, failing that, on a part, since a line may
                                    ' have changed type. A row matched by neither is deleted,
                                    ' because the cloud order no longer has it.
                                    If workorder.ListLabours IsNot Nothing Then
                                        For Each labour In workorder.ListLabours
                                            If GetRegelIDFromReference(labour.internalReference) = GetRegelIDFromReference(nr("wod_AlvitecReferentie").ToString) Then
                                                found = True
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    If Not found Then
                                        ' Regel niet gevonden dan artikelnummers nakijken (co werknemer)
                                        If workorder.ListParts IsNot Nothing Then
                                            For Each part In workorder.ListParts
                                                If GetRegelIDFromReference(part.internalReference) = GetRegelIDFromReference(nr("wod_AlvitecReferentie").ToString) Then
                                                    found = True
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                    End If

                                    ' The delete goes through vb6_DeleteItemFromDB, which needs an
                                    ' open order number above 0.
                                    If Not found Then
                                        ' Regel bestaat niet meer, verwijderen
                                        vb6_DeleteItemFromDB(CInt(nr("wod_Regelnr")))
                                    End If
                                Else
                                    ' Add regelsoort artikel
                                    Dim found As Boolean = False
                                    ' Same check for article rows, looking at the parts first and
                                    ' then at the labour lines.
                                    If workorder.ListParts IsNot Nothing Then
                                        For Each part In workorder.ListParts
                                            If GetRegelIDFromReference(part.internalReference) = GetRegelIDFromReference(nr("wod_AlvitecReferentie").ToString) Then
                                                found = True
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    If Not found Then
                                        If workorder.ListLabours IsNot Nothing Then
                                            For Each labour In workorder.ListLabours
                                                If GetRegelIDFromReference(labour.internalReference) = GetRegelIDFromReference(nr("wod_AlvitecReferentie").ToString) Then
                                                    found = True
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                    End If

                                    If Not found Then
                                        ' Regel bestaat niet meer, verwijderen
                                        vb6_DeleteItemFromDB(CInt(nr("wod_Regelnr")))
                                    End If
                                End If
                            End If
                        End If
                    Next

                    ' Renumbers wod_Regelnr to 1..n after the additions and deletions above, so
                    ' later lookups by line number see a sequence without gaps.
                    vb6_FixRegelNummersDB()

                    ' Lijsten instellen op werkorderobject
                    workorder.ListLabours = labourList.ToArray
                    ' Only lines added to the two lists survive. Both arrays are swapped in
                    ' together, after all the database writes.
                    workorder.ListParts = partsList.ToArray
                End If


            End If

            ' Reached whether or not a header row was found. Only the blank licence plate path
            ' returns False.
            result = True
        Else
            ' Werkorderrecordset openen
            Dim sqlcmd As New ExtSqlCommand("SELECT * FROM OrderHeader LEFT OUTER JOIN Kenteken ON Kenteken.ken_GUID = OrderHeader.oh_KentekenGuid WHERE (oh_Ordernr = @ordernr) AND (oh_Filiaalnr = @filiaalnr)", False, m_ConnectionString)
            ' Non-VB6 layout: the licence plate comes from the Kenteken table, joined on
            ' oh_KentekenGuid. The LEFT OUTER JOIN keeps the header when no plate row exists,
            ' which then gives a blank plate and a False result.
            sqlcmd.AddSqlParameter("ordernr", ordernr)
            sqlcmd.AddSqlParameter("filiaalnr", filiaalnr)
            Dim dr As DataRow = sqlcmd.GetFirstDataRow
            If dr IsNot Nothing Then
                ' Kenteken
                workorder.licencePlate = FixDBNullString(dr("ken_Kenteken"), "").Trim
                If workorder.licencePlate = "" Then
                    Return result
                End If

                ' Klantinstellingen vullen
                If workorder.Customer Is Nothing Then
                    Dim klant As New Customer
                    ' Street and house number, and postcode and city, are each joined with one
                    ' space. FixLength trims, so when both parts are empty the " " becomes "".
                    klant.AddressLine1 = FixLength(FixDBNullString(dr("oh_Adres"), "") & " " & FixDBNullString(dr("oh_Nr"), ""), 50)
                    klant.AddressLine2 = FixLength(FixDBNullString(dr("oh_Postcode"), "") & " " & FixDBNullString(dr("oh_Plaats"), ""), 50)
                    klant.LastName = FixLength(FixDBNullString(dr("oh_Naam"), ""), 50)
                    klant.PhoneNumber = FixLength(FixDBNullString(dr("oh_Telefoonnr"), ""), 50)

                    workorder.Customer = klant
                End If

                ' Orderdatum en laatste mutatie
                workorder.dateCreated = CDate(dr("oh_Orderdatum"))
                workorder.dateModified = CDate(dr("oh_LaatsteMutatiedatum"))

                ' Omschrijvingen
                workorder.description = FixLength(FixDBNullString(dr("oh_Notities"), ""), 255)

                ' Remarks
                Dim klantreferentie As String = ""
                Dim remarkKlantreferentie As String = FixDBNullString(dr("oh_ReferentieKlant"), "").Trim
                Dim remarkChassisnr As String = FixLength(FixDBNullString(dr("oh_Chasisnr"), ""), 30)
                ' FixDBNullInt turns a null mileage into 0, which the "0" rule below leaves out of
                ' the remarks.
                Dim tellerstand As Integer = FixDBNullInt(dr("oh_Kilometerstand"), 0)
                Dim remarkKm As String = tellerstand.ToString
                If remarkKlantreferentie <> "" Then
                    remarkKlantreferentie = "Klantreferentie: " & remarkKlantreferentie
                End If
                If remarkChassisnr <> "" Then
                    remarkChassisnr = "Chassisnummer: " & remarkChassisnr
                End If
                If remarkKm <> "" AndAlso remarkKm <> "0" Then
                    remarkKm = "Tellerstand: " & remarkKm
                Else
                    remarkKm = ""
                End If

                klantreferentie = remarkKlantreferentie
                If klantreferentie <> "" AndAlso remarkChassisnr <> "" AndAlso klantreferentie <> "" Then klantreferentie = klantreferentie & vbNewLine
                klantreferentie = klantreferentie & remarkChassisnr
                If klantreferentie <> "" AndAlso remarkKm <> "" AndAlso klantreferentie <> "" Then klantreferentie = klantreferentie & vbNewLine
                klantreferentie = klantreferentie & remarkKm

                workorder.remarks = FixLength(klantreferentie, 255)

                ' Diverse velden
                workorder.chassisNumber = FixLength(FixDBNullString(dr("oh_Chasisnr"), ""), 30)
                workorder.mileage = FixDBNullInt(dr("oh_Kilometerstand"), 0)
                workorder.internalReference = FixLength(FixDBNullString(dr("oh_Ordernr"), ""), 50)


                ' Lijst met arbeidsregels en onderdelen
                Dim labourList As New List(Of WorkOrderLabour)
                Dim partsList As New List(Of WorkOrderPart)
                Dim regelID As String = ""
                Dim timestamp As String = ""

                ' Regels aangepast of verwijderd
                Dim sql As String = ""
                ' In this layout a row's regel-id is its od_UniqueID in 32-digit "N" format.
                ' art_Soort is read for the labour test further down.
                AddStr(sql, "SELECT     OrderDetail.od_Filiaalnr, OrderDetail.od_Ordernr, OrderDetail.od_InternRegelnr, ArtikelgroepStam.artg_Artikelgroep, ArtikelgroepStam.artg_Merk, ArtikelStam.art_InternArtikelnr, ArtikelStam.art_artikelnr, ArtikelStam.art_Soort, ")
                AddStr(sql, "                      OrderDetail.od_Brutoprijs, OrderDetail.od_Aantal, OrderDetail.od_Regelsoort, OrderDetail.od_Omschrijving, ")
                AddStr(sql, "                      OrderDetail.od_RegelTotaal, OrderDetail.od_UniqueID, OrderDetail.od_InternArtikelnr")
                AddStr(sql, "FROM         ArtikelgroepStam INNER JOIN")
                AddStr(sql, "                      ArtikelStam ON ArtikelgroepStam.artg_Artikelgroep = ArtikelStam.art_artikelgroep RIGHT OUTER JOIN")
                AddStr(sql, "                      OrderDetail ON ArtikelStam.art_InternArtikelnr = OrderDetail.od_InternArtikelnr")
                AddStr(sql, "WHERE     (OrderDetail.od_Ordernr = @ordernr) AND (OrderDetail.od_Filiaalnr = @filiaalnr)")
                AddStr(sql, "ORDER BY OrderDetail.od_Ordernr, OrderDetail.od_InternRegelnr")
                sqlcmd = New ExtSqlCommand(sql, False, m_ConnectionString)
                sqlcmd.AddSqlParameter("ordernr", ordernr)
                sqlcmd.AddSqlParameter("filiaalnr", filiaalnr)
                Dim drs As DataTable = sqlcmd.GetDataTable
                If drs IsNot Nothing Then
                    ' Regels controleren die reeds bestaan
                    ' Onderdelen
                    If workorder.ListParts IsNot Nothing Then
                        For Each part In workorder.ListParts
                            ' Record zoeken
                            Dim found As Boolean = False
                            For Each nr As DataRow In drs.Rows
                                ' od_UniqueID formatted "N" has the same shape as the GUID half of
                                ' the references built in this class, so the two can be compared
                                ' as strings.
                                If GetRegelIDFromReference(part.internalReference) = FixDBNullGUID(nr("od_UniqueID")).ToString("N") Then
                                    ' Record bijwerken en toevoegen
                                    found = True
                                    If toCloud Then
                                        ' Naar cloud bijwerken
                                        If Not UpdatePartFromDr(part, nr) Then
                                            ' Fout tijdens bijwerken
                                            Exit For
                                        End If

                                        partsList.Add(part)
                                    Else
                                        ' Bijwerken en niet aan poest toevoegen
                                        Dim b As Boolean = False
                                        UpdatePartToDr(part, nr, b)

                                        ' Toch toevoegen
                                        partsList.Add(part)
                                    End If

                                    ' Regel gevonden, ga naar de volgende part
                                    Exit For
                                End If
                            Next
                            If Not found Then
                                ' Onbestaande regel toevoegen
                                If Not toCloud Then
                                    partsList.Add(part)
                                End If
                            End If
                        Next
                    End If

                    ' Arbeidsregels
                    If workorder.ListLabours IsNot Nothing Then
                        For Each labour In workorder.ListLabours
                            ' Record zoeken
                            Dim found As Boolean = False
                            For Each nr As DataRow In drs.Rows
                                If GetRegelIDFromReference(labour.internalReference) = FixDBNullGUID(nr("od_UniqueID")).ToString("N") Then
                                    found = True

                                    ' Record bijwerken en toevoegen
                                    If toCloud Then
                                        ' Naar cloud bijwerken
                                        If Not UpdateLabourFromDr(labour, nr) Then
                                            ' Fout tijdens bijwerken
                                            Exit For
                                        End If

                                        labourList.Add(labour)
                                    Else
                                        ' Bijwerken en niet aan poest toevoegen
                                        UpdateLabourToDr(labour, nr)

                                        ' Toch toevoegen
                                        labourList.Add(labour)
                                    End If

                                    ' Regel gevonden, ga naar de volgende part
                                    Exit For
                                End If
                            Next
                            If Not found Then
                                ' Onbestaande regel toevoegen
                                If Not toCloud Then
                                    labourList.Add(labour)
                                End If
                            End If
                        Next
                    End If

                    ' Nieuwe regels toevoegen
                    For Each nr As DataRow In drs.Rows
                        ' FindInWorkorder searches m_Workorder, whose lists are still the ones
                        ' from before this call, because they are replaced only after the loop.
                        ' Rows already matched above are therefore not added again. When the call
                        ' comes through UpdateCloud, m_Workorder and workorder are the same
                        ' object.
                        If toCloud AndAlso Not FindInWorkorder(FixDBNullGUID(nr("od_UniqueID"))) Then


                            ' Referentie verzinnen
                            If nr("od_Regelsoort").ToString.ToUpper = "A" AndAlso (nr("od_InternArtikelnr").ToString = m_InternArtikelNummerArbeid.ToString OrElse FixDBNullInt(nr("art_Soort"), 0) = 7) Then
                                ' Addregelsoort arbeid (artikelnr is arbeid)
                                Dim labour As New WorkOrderLabour

                                ' This row is labour because it is regelsoort "A" with either the
                                ' labour article number or an article whose art_Soort is 7. In
                                ' this layout UpdateLabourFromDr accepts every row.
                                If Not UpdateLabourFromDr(labour, nr) Then
                                    Continue For
                                End If

                                ' Only the timestamp half is new here; the regel-id half is the
                                ' row's own od_UniqueID.
                                regelID = FixDBNullGUID(nr("od_UniqueID")).ToString("N")
                                timestamp = Now.Ticks.ToString("X")
                                labour.internalReference = regelID & ";" & timestamp
                                ' vb6_UpdateAlvitecReferentieInDB only writes in VB6 mode, so here
                                ' the reference is kept on the cloud line. The next sync still
                                ' matches because the regel-id is od_UniqueID.
                                vb6_UpdateAlvitecReferentieInDB(labour.internalReference, CInt(nr("od_InternRegelnr")))
                                labourList.Add(labour)
                            Else
                                ' Add regelsoort artikel
                                Dim part As New WorkOrderPart
                                If UpdatePartFromDr(part, nr) Then
                                    regelID = FixDBNullGUID(nr("od_UniqueID")).ToString("N")
                                    timestamp = Now.Ticks.ToString("X")
                                    part.internalReference = regelID & ";" & timestamp
                                    vb6_UpdateAlvitecReferentieInDB(part.internalReference, CInt(nr("od_InternRegelnr")))
                                    partsList.Add(part)
                                End If
                            End If
                        Else
                            ' Regel nakijken op wijzigingen en referenties
                            If Not toCloud Then
                                ' Check werkorder op deze referentie
                                ' Link tijdens MD updates updateerd de referentie gaat fout
                                If nr("od_Regelsoort").ToString.ToUpper = "A" AndAlso (nr("od_InternArtikelnr").ToString = m_InternArtikelNummerArbeid.ToString OrElse FixDBNullInt(nr("art_Soort"), 0) = 7) Then
                                    ' Addregelsoort arbeid (artikelnr is arbeid)
                                    Dim found As Boolean = False
                                    ' Pulling: as in the VB6 branch, a row whose od_UniqueID is on
                                    ' no labour line and no part is deleted from OrderDetail.
                                    If workorder.ListLabours IsNot Nothing Then
                                        For Each labour In workorder.ListLabours
                                            If GetRegelIDFromReference(labour.internalReference) = FixDBNullGUID(nr("od_UniqueID")).ToString("N") Then
                                                found = True
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    If Not found Then
                                        ' Regel niet gevonden dan artikelnummers nakijken (co werknemer)
                                        If workorder.ListParts IsNot Nothing Then
                                            For Each part In workorder.ListParts
                                                If GetRegelIDFromReference(part.internalReference) = FixDBNullGUID(nr("od_UniqueID")).ToString("N") Then
                                                    found = True
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                    End If

                                    ' DeleteItemFromDB deletes by od_InternRegelnr, the same key
                                    ' this query reads.
                                    If Not found Then
                                        ' Regel bestaat niet meer, verwijderen
                                        DeleteItemFromDB(CInt(nr("od_InternRegelnr")))
                                    End If
                                Else
                                    ' Add regelsoort artikel
                                    Dim found As Boolean = False
                                    If workorder.ListParts IsNot Nothing Then
                                        For Each part In workorder.ListParts
                                            If GetRegelIDFromReference(part.internalReference) = FixDBNullGUID(nr("od_UniqueID")).ToString("N") Then
                                                found = True
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    If Not found Then
                                        If workorder.ListLabours IsNot Nothing Then
                                            For Each labour In workorder.ListLabours
                                                If GetRegelIDFromReference(labour.internalReference) = FixDBNullGUID(nr("od_UniqueID")).ToString("N") Then
                                                    found = True
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                    End If

                                    If Not found Then
                                        ' Regel bestaat niet meer, verwijderen
                                        DeleteItemFromDB(CInt(nr("od_InternRegelnr")))
                                    End If
                                End If
                            End If
                        End If
                    Next

                    ' Renumbers od_Regelnr. od_InternRegelnr, which the lookups and deletes use,
                    ' is left alone.
                    FixRegelNummersDB()

                    ' Lijsten instellen op werkorderobject
                    workorder.ListLabours = labourList.ToArray
                    workorder.ListParts = partsList.ToArray
                End If


            End If

            result = True
        End If

        Return result
    End Function

    ' Controleerd of de id nog in de werkorder staat
    Private Function FindInWorkorder(id As Guid) As Boolean
        ' Returns True when the given id, in "N" format, equals the regel-id of any part or labour
        ' line on m_Workorder. A line with a malformed reference has an empty regel-id and does
        ' not match a formatted GUID.
        If m_Workorder IsNot Nothing Then
            If m_Workorder.ListParts IsNot Nothing Then
                For Each part In m_Workorder.ListParts
                    If GetRegelIDFromReference(FixDBNullString(part.internalReference, "")) = id.ToString("N") Then
                        Return True
                    End If
                Next
            End If
            If m_Workorder.ListLabours IsNot Nothing Then
                For Each labour In m_Workorder.ListLabours
                    If GetRegelIDFromReference(FixDBNullString(labour.internalReference, "")) = id.ToString("N") Then
                        Return True
                    End If
                Next
            End If
        End If
        Return False
    End Function

    ' Haalt de regel-id uit de opgegeven referentie
    Private Function GetRegelIDFromReference(reference As String) As String
        ' Splits on ';' and returns the first piece only when there are exactly two. "a1b2;8D"
        ' gives "a1b2", while "a1b2" or "a;b;c" give "". The Try turns a Nothing reference, whose
        ' Trim throws, into "".
        Dim result As String = ""
        Try
            If reference.Trim <> "" Then
                Dim arr As String() = reference.Split(";"c)
                If arr.Count = 2 Then    ' Regel-id en timestamp
                    result = arr(0)
                End If
            End If
        Catch ex As Exception
            ' Geen geldige referentie - dus lege regel-id teruggeven
        End Try
        Return result
    End Function

    ' Haalt de timestamp uit de opgegeven referentie
    Private Function GetTimestampFromReference(reference As String) As Date
        ' Parses the hex half back to DateTime ticks with CLng("&H" & ...), so "id;A" gives 10
        ' ticks. Blank or malformed references give Date.MinValue. A non-hex timestamp half
        ' throws, because nothing catches it here.
        If reference.Trim = "" Then
            ' Lege referentie
            ' Zeer oude waarden tonen zorgt ervoor dat er een foutmelding komt bij wijzigingen gedurende het record
            Return Date.MinValue
        Else
            ' Timestamp bepalen
            Dim arr As String() = reference.Split(";"c)
            If arr.Count = 2 Then    ' Regel-id en timestamp
                Return New Date(CLng("&H" & arr(1)))
            Else
                ' Onbekende timestamp, onwaarschijnlijk ingestelde waarde
                ' Zorgt ervoor dat declaraties opspringen
                ' Updates krijgen dan niet meer door!
                Return Date.MinValue
            End If
        End If
    End Function

    ' Werkt het record bij in de database, kijkt of het artikelnummer hetzelfde is gebleven
    Private Sub UpdatePartToDr(ByRef part As WorkOrderPart, ByRef dr As DataRow, ByRef updatePartslist As Boolean)
        ' The detail row is reloaded by branch, order and line number into an ExtDataSet, which is
        ' what Update writes back. updatePartslist reports whether the article number changed.
        If part IsNot Nothing AndAlso dr IsNot Nothing Then
            updatePartslist = False

            If m_VB6Mode Then
                ' Werkorderrecordset openen
                Dim sqlcmd As New ExtSqlCommand("SELECT * FROM WerkOrderDetail WHERE wod_Filiaalnr = @filiaalnr AND wod_Ordernr = @ordernr AND wod_Regelnr = @regelnr", False, m_ConnectionString)
                sqlcmd.AddSqlParameter("@filiaalnr", FixDBNullInt(dr("wod_Filiaalnr"), 0))
                sqlcmd.AddSqlParameter("@ordernr", FixDBNullInt(dr("wod_Ordernr"), 0))
                sqlcmd.AddSqlParameter("@regelnr", FixDBNullInt(dr("wod_Regelnr"), 0))
                Dim ds As ExtDataSet = sqlcmd.GetExtDataSet
                If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                    ' A different article number means the cloud line now stands for another
                    ' article. The part's reference is cleared, so GetNewLines treats it as new,
                    ' and the old row is removed from the loaded table.
                    Dim dr2 = ds.Tables(0).Rows(0)

                    ' Wijzigingen teruggeven
                    If FixDBNullString(part.ArticleNumber, "") <> FixDBNullString(dr2("wod_Artikelnr"), "") Then
                        ' Ander artikelnummer
                        updatePartslist = True
                        ' Nieuwe item toevoegen
                        part.internalReference = ""
                        ds.Tables(0).Rows.Remove(dr2)
                    Else
                        ' A change in amount or price rewrites both, along with the total
                        ' truncated to 2 decimals: 3 × 12.345 = 37.035 is stored as 37.03.
                        If FixDBNullDecimal(part.Amount, 0) <> FixDBNullDecimal(dr2("wod_Aantal"), 0) OrElse
                               FixDBNullDecimal(part.Price, 0) <> FixDBNullDecimal(dr2("wod_PrijsExclBtw"), 0) Then
                            ' Prijs en aantal zijn anders
                            dr2("wod_Aantal") = FixDBNullDecimal(part.Amount, 0)
                            dr2("wod_PrijsExclBtw") = FixDBNullDecimal(part.Price, 0)
                            dr2("wod_BedragTotaal") = FixDecimal(FixDBNullDecimal(part.Amount, 0) * FixDBNullDecimal(part.Price, 0), 2)
                        End If
                        If FixDBNullString(part.Description, "") <> FixDBNullString(dr2("wod_Omschrijving"), "") Then
                            ' The description is cut to 60 characters for the detail row, while
                            ' the cloud side keeps up to 255.
                            dr2("wod_Omschrijving") = FixLength(FixDBNullString(part.Description, ""), 60)
                        End If

                    End If

                    ' Bijwerk de dataset
                    ds.Update()
                End If
            Else
                ' Werkorderrecordset openen
                Dim sqlcmd As New ExtSqlCommand("SELECT * FROM OrderDetail WHERE od_Filiaalnr = @filiaalnr AND od_Ordernr = @ordernr AND od_InternRegelnr = @regelnr", False, m_ConnectionString)
                sqlcmd.AddSqlParameter("@filiaalnr", FixDBNullInt(dr("od_Filiaalnr"), 0))
                sqlcmd.AddSqlParameter("@ordernr", FixDBNullInt(dr("od_Ordernr"), 0))
                sqlcmd.AddSqlParameter("@regelnr", FixDBNullInt(dr("od_InternRegelnr"), 0))
                Dim ds As ExtDataSet = sqlcmd.GetExtDataSet
                If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                    Dim dr2 = ds.Tables(0).Rows(0)

                    ' Wijzigingen teruggeven
                    If FixDBNullString(part.ArticleNumber, "") <> FixDBNullString(dr2("od_Artikelnr"), "") Then
                        ' Ander artikelnummer
                        updatePartslist = True
                        ' Nieuwe item toevoegen
                        part.internalReference = ""
                        ds.Tables(0).Rows.Remove(dr2)
                    Else
                        If FixDBNullDecimal(part.Amount, 0) <> FixDBNullDecimal(dr2("od_Aantal"), 0) OrElse
                               FixDBNullDecimal(part.Price, 0) <> FixDBNullDecimal(dr2("od_Brutoprijs"), 0) Then
                            ' Prijs en aantal zijn anders
                            dr2("od_Aantal") = FixDBNullDecimal(part.Amount, 0)
                            dr2("od_Brutoprijs") = FixDBNullDecimal(part.Price, 0)
                            dr2("od_RegelTotaal") = FixDecimal(FixDBNullDecimal(part.Amount, 0) * FixDBNullDecimal(part.Price, 0), 2)
                        End If
                        If FixDBNullString(part.Description, "") <> FixDBNullString(dr2("od_Omschrijving"), "") Then
                            dr2("od_Omschrijving") = FixLength(FixDBNullString(part.Description, ""), 60)
                        End If

                    End If

                    ' Bijwerk de dataset
                    ds.Update()
                End If
            End If

        End If
    End Sub

    Private Sub UpdateLabourToDr(ByRef labour As WorkOrderLabour, ByRef dr As DataRow)
        If labour IsNot Nothing AndAlso dr IsNot Nothing Then
            If m_VB6Mode Then
                ' Werkorderrecordset openen
                Dim sqlcmd As New ExtSqlCommand("SELECT * FROM WerkOrderDetail WHERE wod_Filiaalnr = @filiaalnr AND wod_Ordernr = @ordernr AND wod_Regelnr = @regelnr", False, m_ConnectionString)
                sqlcmd.AddSqlParameter("@filiaalnr", FixDBNullInt(dr("wod_Filiaalnr"), 0))
                sqlcmd.AddSqlParameter("@ordernr", FixDBNullInt(dr("wod_Ordernr"), 0))
                sqlcmd.AddSqlParameter("@regelnr", FixDBNullInt(dr("wod_Regelnr"), 0))
                Dim ds As ExtDataSet = sqlcmd.GetExtDataSet
                If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                    ' Labour is compared in minutes against aantal × 60, and as a line total
                    ' against the stored total. Either difference rewrites the hours, the unit
                    ' price and the total.
                    Dim dr2 = ds.Tables(0).Rows(0)

                    ' Wijzigingen teruggeven
                    If FixDBNullInt(labour.timeUnits, 0) <> CDbl(FixDBNullDecimal(dr2("wod_Aantal"), 0) * 60) OrElse
                               FixDBNullDecimal(labour.price, 0) <> FixDBNullDecimal(dr2("wod_BedragTotaal"), 0) Then
                        ' Aantal en prijs kunnen gewijzigd zijn.
                        dr2("wod_Aantal") = FixDBNullInt(labour.timeUnits, 0) / 60
                        ' A price of 0 or less, or zero time, stores a zero rate instead of dividing.
                        If FixDBNullDecimal(labour.price, 0) > 0 AndAlso FixDBNullInt(labour.timeUnits, 0) <> 0 Then
                            ' Example: 45 minutes with a total of 100 store 0.75 hours and a unit
                            ' price of 100 / 0.75 = 133.333, truncated to 133.33, with a total of
                            ' 100.
                            dr2("wod_PrijsExclBtw") = FixDecimal(FixDBNullDecimal(labour.price, 0) / CDec(FixDBNullInt(labour.timeUnits, 0) / 60), 2)
                        Else
                            dr2("wod_PrijsExclBtw") = 0
                        End If
                        dr2("wod_BedragTotaal") = FixDBNullDecimal(labour.price, 0)

                    End If

                    If FixDBNullString(labour.description, "") <> FixDBNullString(dr2("wod_Omschrijving"), "") Then
                        dr2("wod_Omschrijving") = FixLength(FixDBNullString(labour.description, ""), 60)
                    End If

                    ' Bijwerk de dataset
                    ds.Update()
                End If
            Else
                ' Werkorderrecordset openen
                Dim sqlcmd As New ExtSqlCommand("SELECT * FROM OrderDetail WHERE od_Filiaalnr = @filiaalnr AND od_Ordernr = @ordernr AND od_InternRegelnr = @regelnr", False, m_ConnectionString)
                sqlcmd.AddSqlParameter("@filiaalnr", FixDBNullInt(dr("od_Filiaalnr"), 0))
                sqlcmd.AddSqlParameter("@ordernr", FixDBNullInt(dr("od_Ordernr"), 0))
                sqlcmd.AddSqlParameter("@regelnr", FixDBNullInt(dr("od_InternRegelnr"), 0))
                Dim ds As ExtDataSet = sqlcmd.GetExtDataSet
                If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                    ' Same comparison and rewrite as in the VB6 branch, with od_Brutoprijs as the
                    ' unit price and od_RegelTotaal as the total.
                    Dim dr2 = ds.Tables(0).Rows(0)

                    ' Wijzigingen teruggeven
                    If FixDBNullInt(labour.timeUnits, 0) <> CDbl(FixDBNullDecimal(dr2("od_Aantal"), 0) * 60) OrElse
                       FixDBNullDecimal(labour.price, 0) <> FixDBNullDecimal(dr2("od_RegelTotaal"), 0) Then
                        ' Aantal en prijs kunnen gewijzigd zijn.
                        dr2("od_Aantal") = FixDBNullInt(labour.timeUnits, 0) / 60
                        If FixDBNullDecimal(labour.price, 0) > 0 AndAlso FixDBNullInt(labour.timeUnits, 0) <> 0 Then
                            dr2("od_Brutoprijs") = FixDecimal(FixDBNullDecimal(labour.price, 0) / CDec(FixDBNullInt(labour.timeUnits, 0) / 60), 2)
                        Else
                            dr2("od_Brutoprijs") = 0
                        End If
                        dr2("od_RegelTotaal") = FixDBNullDecimal(labour.price, 0)

                    End If

                    If FixDBNullString(labour.description, "") <> FixDBNullString(dr2("od_Omschrijving"), "") Then
                        dr2("od_Omschrijving") = FixLength(FixDBNullString(labour.description, ""), 60)
                    End If

                    ' Bijwerk de dataset
                    ds.Update()
                End If
            End If
        End If
    End Sub

    ' Kijkt de datarow na of het een onderdeel of arbeidsregel is, en zet het object in de goede velden
    Private Function UpdatePartFromDr(ByRef part As WorkOrderPart, ByRef dr As DataRow) As Boolean
        ' Classifies the row and fills the part in place. T or B is a text line with zero amount
        ' and price. "A" without "ARBEID" in the upper-cased description is an article line.
        ' Anything else is rejected with False.
        Dim result As Boolean = False

        If m_VB6Mode Then
            If dr("wod_Regelsoort").ToString.ToUpper = "T" OrElse dr("wod_Regelsoort").ToString.ToUpper = "B" Then
                ' Tekstveld
                part.Amount = 0
                part.ArticleGroup = ""
                part.ArticleNumber = ""
                part.Brand = ""
                part.Description = FixLength(dr("wod_Omschrijving").ToString, 255)
                part.IArt = 0
                ' In VB6 mode the reference is whatever the row already holds, which is blank for
                ' rows that were never linked.
                part.internalReference = FixLength(dr("wod_AlvitecReferentie").ToString, 50)
                part.Price = 0
                part.Remark = ""
                part.statusCodeID = 0
                result = True
            ElseIf dr("wod_Regelsoort").ToString.ToUpper = "A" AndAlso Not dr("wod_Omschrijving").ToString.ToUpper.Contains("ARBEID") Then
                ' Artikelregel
                part.Amount = FixDecimal(CDec(dr("wod_Aantal")), 2)
                part.ArticleGroup = FixLength(dr("artg_Artikelgroep").ToString, 10)
                part.ArticleNumber = FixLength(dr("art_artikelnr").ToString, 30)
                part.Brand = FixLength(dr("artg_Merk").ToString, 50)
                part.Description = FixLength(dr("wod_Omschrijving").ToString, 255)
                part.IArt = FixDBNullInt(dr("art_InternArtikelnr"), 0)
                part.internalReference = FixLength(dr("wod_AlvitecReferentie").ToString, 50)
                ' CDec is applied to the raw amount and price columns, so this path needs both to
                ' be non-null. The amount is truncated to 2 decimals, and the price is kept as
                ' read.
                part.Price = CDec(dr("wod_PrijsExclBtw"))
                part.Remark = ""
                part.statusCodeID = 0
                result = True
            Else
                ' Technisch werknempersregel wordt overgeslagen
            End If
        Else
            If dr("od_Regelsoort").ToString.ToUpper = "T" OrElse dr("od_Regelsoort").ToString.ToUpper = "B" Then
                ' Tekstveld
                part.Amount = 0
                part.ArticleGroup = ""
                part.ArticleNumber = ""
                part.Brand = ""
                part.Description = FixLength(dr("od_Omschrijving").ToString, 255)
                part.IArt = 0
                ' In this layout the reference is rebuilt from od_UniqueID plus the current ticks
                ' on every call. The regel-id stays stable while the timestamp changes with each
                ' sync.
                part.internalReference = FixLength(FixDBNullGUID(dr("od_UniqueID")).ToString("N") & ";" & Now.Ticks.ToString("X"), 50)
                part.Price = 0
                part.Remark = ""
                part.statusCodeID = 0
                result = True
            ElseIf dr("od_Regelsoort").ToString.ToUpper = "A" AndAlso Not dr("od_Omschrijving").ToString.ToUpper.Contains("ARBEID") Then
                ' Artikelregel
                part.Amount = FixDecimal(CDec(dr("od_Aantal")), 2)
                part.ArticleGroup = FixLength(dr("artg_Artikelgroep").ToString, 10)
                part.ArticleNumber = FixLength(dr("art_artikelnr").ToString, 30)
                part.Brand = FixLength(dr("artg_Merk").ToString, 50)
                part.Description = FixLength(dr("od_Omschrijving").ToString, 255)
                part.IArt = FixDBNullInt(dr("art_InternArtikelnr"), 0)
                part.internalReference = FixLength(FixDBNullGUID(dr("od_UniqueID")).ToString("N") & ";" & Now.Ticks.ToString("X"), 50)
                part.Price = CDec(dr("od_Brutoprijs"))
                part.Remark = ""
                part.statusCodeID = 0
                result = True
            Else
                ' Technisch werknempersregel wordt overgeslagen
            End If
        End If

        Return result
    End Function

    ' Kijkt de datarow na of het een arbeidsregel is, en zet het object in de goede velden
    Private Function UpdateLabourFromDr(ByRef labour As WorkOrderLabour, ByRef dr As DataRow) As Boolean
        ' Fills the labour line from the row in place. In VB6 mode only "A" rows that mention
        ' "ARBEID" are accepted. In the other layout every row is accepted, since the caller has
        ' already classified it.
        Dim result As Boolean = False

        If m_VB6Mode Then
            ' Gebruik hier alleen de acla-arbeidsregels
            If dr("wod_Regelsoort").ToString.ToUpper = "A" AndAlso dr("wod_Omschrijving").ToString.ToUpper.Contains("ARBEID") Then
                ' Rest kunnen we ook op prijs vullen
                labour.description = FixLength(dr("wod_Omschrijving").ToString, 255)
                labour.internalReference = FixLength(dr("wod_AlvitecReferentie").ToString, 50)
                labour.remarks = ""
                labour.skillLevel = 0
                ' Hours become minutes through CInt, which rounds halves to even: 1.25 hours gives
                ' 75 minutes, and 0.0125 hours (0.75 minutes) gives 1.
                labour.timeUnits = CInt(CDec(dr("wod_Aantal")) * 60)
                ' The price is the line total, which GetNewLines divides by the hours to get a
                ' unit price.
                labour.price = CDec(dr("wod_BedragTotaal"))

                result = True
            End If
        Else
            ' Rest kunnen we ook op prijs vullen
            labour.description = FixLength(dr("od_Omschrijving").ToString, 255)
            labour.internalReference = FixLength(FixDBNullGUID(dr("od_UniqueID")).ToString("N") & ";" & Now.Ticks.ToString("X"), 50)
            labour.remarks = ""
            labour.skillLevel = 0
            labour.timeUnits = CInt(CDec(dr("od_Aantal")) * 60)
            labour.price = CDec(dr("od_RegelTotaal"))

            result = True
        End If

        Return result
    End Function

    ' Verwijder een regel uit de cloud
    Private Function DeletePartFromCloud(workorderID As Integer, itemID As Integer) As Boolean
        ' True means the service call returned without throwing; any exception gives False.
        Dim result As Boolean = False

        Try
            m_AlviTecCloud.DeleteWorkOrderPart(itemID, workorderID, m_AlviTecUser)
            result = True
        Catch ex As Exception

        End Try

        Return result
    End Function

    ' Verwijder een arbeidsregel uit de cloud
    Private Function DeleteLabourFromCloud(workorderID As Integer, itemID As Integer) As Boolean
        ' True means the service call returned without throwing; any exception gives False.
        Dim result As Boolean = False

        Try
            m_AlviTecCloud.DeleteWorkOrderLabour(itemID, workorderID, m_AlviTecUser)
            result = True
        Catch ex As Exception

        End Try

        Return result
    End Function

    ' Werkt de alvitec referentie bij in de database
    Private Function vb6_UpdateAlvitecReferentieInDB(ByVal alvitecReferentie As String, ByVal regelnr As Integer) As Boolean
        ' Writes a reference into WerkOrderDetail for one line number of the open order. It does
        ' nothing and returns False outside VB6 mode, without an open order number above 0, or for
        ' a line number of 0 or below. Errors are swallowed.
        Dim result As Boolean = False
        If m_VB6Mode Then
            ' Niet meer bijwerken als replacement object aangepast is
            If m_Ordernr > 0 AndAlso regelnr > 0 Then
                Try
                    Dim sqlcmd As New ExtSqlCommand("UPDATE WerkOrderDetail SET wod_AlvitecReferentie = @referentie WHERE (wod_Ordernr = @ordernr) AND (wod_Filiaalnr = @filiaalnr) AND (wod_Regelnr = @regelnr)", False, m_ConnectionString)
                    sqlcmd.AddSqlParameter("referentie", alvitecReferentie)
                    sqlcmd.AddSqlParameter("ordernr", m_Ordernr)
                    sqlcmd.AddSqlParameter("filiaalnr", m_Filiaalnr)
                    sqlcmd.AddSqlParameter("regelnr", regelnr)
                    sqlcmd.ExecuteNonQuery()
                    result = True
                Catch ex As Exception
                End Try
            End If
        End If
        Return result
    End Function

    Private Function vb6_DeleteItemFromDB(regelnr As Integer) As Boolean
        ' Deletes one WerkOrderDetail row of the open order, with the same mode and number guards
        ' as vb6_UpdateAlvitecReferentieInDB.
        Dim result = False
        If m_VB6Mode Then
            ' Niet meer bijwerken als replacement object aangepast is
            If m_Ordernr > 0 AndAlso regelnr > 0 Then
                Try
                    Dim sqlcmd As New ExtSqlCommand("DELETE FROM WerkOrderDetail WHERE (wod_Ordernr = @ordernr) AND (wod_Filiaalnr = @filiaalnr) AND (wod_Regelnr = @regelnr)", False, m_ConnectionString)
                    sqlcmd.AddSqlParameter("ordernr", m_Ordernr)
                    sqlcmd.AddSqlParameter("filiaalnr", m_Filiaalnr)
                    sqlcmd.AddSqlParameter("regelnr", regelnr)
                    sqlcmd.ExecuteNonQuery()
                    result = True
                Catch ex As Exception
                End Try
            End If
        End If
        Return result
    End Function

    Private Function DeleteItemFromDB(regelnr As Integer) As Boolean
        ' Deletes one OrderDetail row by od_InternRegelnr. Unlike the vb6_ variant, it does not
        ' check m_VB6Mode.
        Dim result = False

        ' Niet meer bijwerken als replacement object aangepast is
        If m_Ordernr > 0 AndAlso regelnr > 0 Then
            Try
                Dim sqlcmd As New ExtSqlCommand("DELETE FROM OrderDetail WHERE (od_Ordernr = @ordernr) AND (od_Filiaalnr = @filiaalnr) AND (od_InternRegelnr = @regelnr)", False, m_ConnectionString)
                sqlcmd.AddSqlParameter("ordernr", m_Ordernr)
                sqlcmd.AddSqlParameter("filiaalnr", m_Filiaalnr)
                sqlcmd.AddSqlParameter("regelnr", regelnr)
                sqlcmd.ExecuteNonQuery()
                result = True
            Catch ex As Exception
            End Try
        End If

        Return result
    End Function

    Private Function vb6_FixRegelNummersDB() As Boolean
        Dim result = False

        If m_VB6Mode Then
            If m_Ordernr > 0 Then
                Try
                    Dim sqlcmd As New ExtSqlCommand("SELECT * FROM WerkOrderDetail WHERE (wod_Ordernr = @ordernr) AND (wod_Filiaalnr = @filiaalnr) ORDER BY wod_Regelnr", False, m_ConnectionString)
                    sqlcmd.AddSqlParameter("ordernr", m_Ordernr)
                    sqlcmd.AddSqlParameter("filiaalnr", m_Filiaalnr)
                    Dim regelnr As Integer = 1
                    Dim ds As ExtDataSet = sqlcmd.GetExtDataSet
                    If ds IsNot Nothing AndAlso ds.DataSet.Tables.Count = 1 Then
                        For Each row As DataRow In ds.Tables(0).Rows
                            row("wod_Regelnr") = regelnr
                            regelnr += 1
                        Next
                        ds.Update()
                        result = True
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
        Return result
    End Function

    Private Function FixRegelNummersDB() As Boolean
        ' Same renumbering on OrderDetail, ordering by od_Regelnr and writing od_Regelnr.
        Dim result = False

        If m_Ordernr > 0 Then
            Try
                Dim sqlcmd As New ExtSqlCommand("SELECT * FROM OrderDetail WHERE (od_Ordernr = @ordernr) AND (od_Filiaalnr = @filiaalnr) ORDER BY od_Regelnr", False, m_ConnectionString)
                sqlcmd.AddSqlParameter("ordernr", m_Ordernr)
                sqlcmd.AddSqlParameter("filiaalnr", m_Filiaalnr)
                Dim regelnr As Integer = 1
                Dim ds As ExtDataSet = sqlcmd.GetExtDataSet
                If ds IsNot Nothing AndAlso ds.DataSet.Tables.Count = 1 Then
                    For Each row As DataRow In ds.Tables(0).Rows
                        row("od_Regelnr") = regelnr
                        regelnr += 1
                    Next
                    ds.Update()
                    result = True
                End If
            Catch ex As Exception
            End Try
        End If

        Return result
    End Function

    ''' <summary>
    ''' Truncates toward zero to the given number of decimals. With 2 digits the factor is 100, so
    ''' 2.678 becomes 267.8, Fix gives 267, and the result is 2.67; -2.678 gives -2.67. Ten or more
    ''' digits overflow CInt.
    ''' </summary>
    Public Shared Function FixDecimal(number As Decimal, digits As Integer) As Decimal
        Dim getal = CInt(10 ^ digits)
        Return Fix(number * getal) / getal
    End Function

    ''' <summary>
    ''' Trims first and then cuts to the given length, so surrounding spaces do not count: "  abcd
    ''' " with length 3 gives "abc". Nothing or "" returns "".
    ''' </summary>
    Public Shared Function FixLength(text As String, length As Integer) As String
        Dim result As String = ""
        If Not String.IsNullOrEmpty(text) Then
            text = text.Trim
            If text.Length > length Then
                result = text.Substring(0, length)
            Else
                result = text
            End If
        End If
        Return result
    End Function

End Class
