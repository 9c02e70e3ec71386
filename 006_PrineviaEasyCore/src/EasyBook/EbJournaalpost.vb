Imports Prinevia.QuickORM
Imports System.ComponentModel

Namespace EasyBook
   ''' <summary>
   ''' A journal entry for one day book. It starts under a temporary number from the
   ''' "JournaalnrTemp" sequence, and Verwerk later moves it to a final number from the "Journaalnr"
   ''' sequence. Lines are saved to the database one by one as they change, not in one batch at the
   ''' end.
   ''' </summary>
   Public Class EbJournaalpost
      Inherits EbObject
      Implements INotifyPropertyChanged

#Region " Private Member Variables "
      Private m_boekingsdatum As Date = Date.Now.Date
      Private m_dagboek As EbDagboek
      Private m_inkoopboek As EbInkoopboek
      Private m_verkoopboek As EbVerkoopboek
      Private m_definitief As Boolean
      ''' <summary>
      ''' -1 means no number has been assigned yet, the same value FindJournaalnrDagboek returns
      ''' when it finds nothing.
      ''' </summary>
      Private m_journaalnr As Integer = -1
      Private m_regels As New BindingList(Of EbJournaalpostRegel)

      'Opslag afgeleide eigenschappen om onnodige database-aanroepen te voorkomen
      Private m_TotaalCredit As Decimal
      ''' <summary>
      ''' These hold the totals computed by UpdateTellingen. They are only current after a load,
      ''' save, delete or date change.
      ''' </summary>
      Private m_TotaalDebet As Decimal
      Private m_Boeksaldo As Decimal
      Private m_HuidigSaldo As Decimal
      Private m_Tegenboeking As Decimal
      Private m_Eindsaldo As Decimal
#End Region

#Region " Public Events "
      Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
#End Region

#Region " Public Properties "
      Public Property Boekingsdatum() As Date
         Get
            Return m_boekingsdatum
         End Get
         Set(value As Date)
            If (m_boekingsdatum = value)
               Return
            End If

            If (m_definitief)
               Throw New EbException(EbExceptionCode.DefinitieveJournaalpostKanNietGewijzigdWorden, "De boekingsdatum van een definitieve journaalpost kan niet gewijzigd worden.")
            End if

            ' The field must be set before ChangeBoekingsdatum, because SaveRegelIntern reads
            ' Me.Boekingsdatum. Every change therefore rewrites all lines and invoices in the
            ' database at once.
            m_boekingsdatum = value
            ChangeBoekingsdatum()
            NotifyPropertyChanged("Boekingsdatum")
         End Set
      End Property

      Public Property Dagboek As EbDagboek
         Get
            Return m_dagboek
         End Get
         Set(value As EbDagboek)

            If (Not m_dagboek Is Nothing AndAlso m_dagboek.Equals(value))
               Return
            End If

            If (m_definitief)
               Throw New EbException(EbExceptionCode.DefinitieveJournaalpostKanNietGewijzigdWorden, "Het dagboek van een definitieve journaalpost kan niet gewijzigd worden.")
            End if

            ' SetInkoopVerkoopboek replaces the purchase or sales book with a new, empty one. The
            ' day book is therefore locked while either book holds invoices.
            If (Not m_inkoopboek Is Nothing AndAlso m_inkoopboek.Inkoopfacturen.Count > 0)
               Throw New EbException(EbExceptionCode.InkoopfacturenAanwezig, "Het dagboek kan niet gewijzigd worden omdat er inkoopfacturen in het inkoopboek staan.")
            End If

            If (Not m_verkoopboek Is Nothing AndAlso m_verkoopboek.Verkoopfacturen.Count > 0)
               Throw New EbException(EbExceptionCode.VerkoopfacturenAanwezig, "Het dagboek kan niet gewijzigd worden omdat er verkoopfacturen in het verkoopboek staan.")
            End if

            m_dagboek = value
            SetInkoopVerkoopboek()
            NotifyPropertyChanged("Dagboek")
         End Set
      End Property

      Public ReadOnly Property Inkoopboek() As EbInkoopboek
         Get
            ' This requires a day book to be set. For any other day book it throws rather than
            ' returning Nothing.
            If (EbDagboek.DagboekIsInkoopboek(Context, m_dagboek.Dagboeknr))
               Return m_inkoopboek
            Else
               Throw New EbException(EbExceptionCode.AlleenBijDagboekInkopen, "Deze propertie is alleen bruikbaar bij het dagboek inkopen.")
            End If
         End Get
      End Property

      Public ReadOnly Property Verkoopboek() As EbVerkoopboek
         Get
            If (EbDagboek.DagboekIsVerkoopboek(Context, m_dagboek.Dagboeknr))
               Return m_verkoopboek
            Else
               Throw New EbException(EbExceptionCode.AlleenBijDagboekVerkopen, "Deze propertie is alleen bruikbaar bij het dagboek verkopen.")
            End If
         End Get
      End Property

      Public ReadOnly Property Definitief() As Boolean
         Get
            Return m_definitief
         End Get
      End Property

      Public ReadOnly Property Journaalnr() As Integer
         Get
            Return m_journaalnr
         End Get
      End Property

      Public ReadOnly Property Regels() As BindingList(Of EbJournaalpostRegel)
         Get
            Return m_regels
         End Get
      End Property

      Public ReadOnly Property Sluitend() As Boolean
         Get
            ' This is an exact decimal comparison: the entry balances only when total debit equals
            ' total credit.
            Return Boeksaldo = 0
         End Get
      End Property

      Public ReadOnly Property TotaalCredit() As Decimal
         Get
            Return m_TotaalCredit
         End Get
      End Property

      Public ReadOnly Property TotaalDebet() As Decimal
         Get
            Return m_TotaalDebet
         End Get
      End Property

      Public Readonly Property Boeksaldo() As Decimal
         Get
            Return m_Boeksaldo
         End Get
      End Property

      Public ReadOnly Property HuidigSaldo() As Decimal
         Get
            Return m_HuidigSaldo
         End Get
      End Property

      Public ReadOnly Property Tegenboeking As Decimal
         Get
            Return m_Tegenboeking
         End Get
      End Property

      Public ReadOnly Property Eindsaldo() As Decimal
         Get
            Return m_Eindsaldo
         End Get
      End Property
#End Region

#Region " Constructors "
      ''' <summary>
      ''' Maak een nieuwe journaalpost met een niet defined dagboek en een volgnummer als journaalnr
      ''' </summary>
      ''' <param name="context">De context</param>
      Public Sub New(context As EbContext)
         MyBase.New(context)
         ' Day book -1 with ledger -1 marks that no day book has been chosen. AddSluitRegel skips
         ' ledgers of 0 or less, and Verwerk requires the number to exist. Totals are not
         ' calculated here and stay 0 until UpdateTellingen runs.
         Dagboek = New EbDagboek(-1, "<>", -1, "<>", "<>", "<>", False)

         Dim volg As New EbVolgnummer(context, "JournaalnrTemp")
         m_journaalnr = volg.volgnummer
         NotifyPropertyChanged("Journaalnr")
      End Sub

      ''' <summary>
      ''' Maak een nieuwe journaalpost met een dagboek
      ''' </summary>
      ''' <param name="context">De context</param>
      ''' <param name="dagboek">Het dagboek</param>
      ''' <remarks>
      ''' Eerst wordt gekeken of er nog een niet-definitieve journaalpost is voor dit dagboek.
      ''' Indien ja, dan wordt dit journaalnr gebruikt.
      ''' Indien nee, dan wordt gevraagd naar een volgnummer als journaalnr
      ''' </remarks>
      Public Sub New(context As EbContext, dagboek As EbDagboek)
         MyBase.New(context)
         Me.Dagboek = dagboek
         ControleerDagboek()

         'Kijk eerst of er voor dit dagboek nog een niet-definitieve journaalpost is
         'Dan wordt deze journaalpost gebruikt zodat er dan ook niet-definitieve journaalpostenregels gemuteerd kunnen worden
         Dim gevondenJournaalnr As Integer = FindJournaalnrDagboek(dagboek)
         If (gevondenJournaalnr <> -1)
            m_journaalnr = gevondenJournaalnr
            NotifyPropertyChanged("Journaalnr")
            ' BindData replaces the booking date with the first row's date and may swap the day
            ' book for the one stored in the rows.
            BindData(gevondenJournaalnr, False)
            Return
         End If

         'Indien er geen niet-definitieve journaalpost aangetroffen wordt, dan wordt er een nieuwe journaalpost aangemaakt
         Dim volg As New EbVolgnummer(context, "JournaalnrTemp")
         m_journaalnr = volg.volgnummer
         NotifyPropertyChanged("Journaalnr")
         UpdateTellingen()
      End Sub

      ''' <summary>
      ''' Maak een instantie aan van een bestaande journaalpost
      ''' </summary>
      ''' <param name="context">De context</param>
      ''' <param name="journaalnr">Het unieke journaalnummer</param>
      ''' <param name="definitief">Of de journaalpost definitief is</param>
      Public Sub New(context As EbContext, journaalnr As Integer, definitief As Boolean)
         MyBase.New(context)
         ' The day book and booking date come from the loaded rows. Without rows the placeholder
         ' day book stays.
         m_dagboek = New EbDagboek(-1, "<>", -1, "<>", "<>", "<>", False)
         BindData(journaalnr, definitief)
      End Sub
#End Region

#Region " Private Methods "
      ''' <summary>
      ''' Laat de eigenschappen die tot stand komen meimiddel rekenkundige bewerkingen op andere gegevens zien
      ''' </summary>
      Private Sub UpdateTellingen()
         ' Tegenboeking is the negated net amount of all lines not on the day book's own ledger.
         ' Example: debit 100 on another ledger and credit 100 on the day book ledger give
         ' TotaalDebet 100, TotaalCredit 100, Boeksaldo 0 and Tegenboeking -100.
         m_Tegenboeking = 0
         m_TotaalCredit = 0
         m_TotaalDebet = 0

         For Each EbJournaalpostRegel As EbJournaalpostRegel In m_regels
            m_TotaalCredit += EbJournaalpostRegel.BedragCredit
            m_TotaalDebet += EbJournaalpostRegel.BedragDebet
            If EbJournaalpostRegel.Grootboeknr <> Dagboek.Grootboeknr Then
               m_Tegenboeking -= (EbJournaalpostRegel.BedragDebet - EbJournaalpostRegel.BedragCredit)
            End If
         Next
         m_Boeksaldo = TotaalDebet - TotaalCredit
         ' This is one database call per recalculation. It covers 1 January to 31 December of the
         ' booking year, so Eindsaldo is that year's ledger balance plus Tegenboeking.
         m_HuidigSaldo = EbGrootboekMutatie.GetGrootboekSaldo(Context, Dagboek.Grootboeknr, New Date(m_boekingsdatum.Year, 1, 1), New Date(m_boekingsdatum.Year, 12, 31))
         m_Eindsaldo = m_HuidigSaldo + m_Tegenboeking

         NotifyPropertyChanged("TotaalDebet")
         NotifyPropertyChanged("TotaalCredit")
         NotifyPropertyChanged("Boeksaldo")
         NotifyPropertyChanged("HuidigSaldo")
         NotifyPropertyChanged("Tegenboeking")
         NotifyPropertyChanged("Eindsaldo")
      End Sub

      ''' <summary>
      ''' Pas de boekingsdatum overal waar nodig aan
      ''' </summary>
      Private Sub ChangeBoekingsdatum()
         ' All lines are rewritten in one transaction. The invoices below are saved afterwards,
         ' each through its own Save outside that transaction, so the lines stay committed if an
         ' invoice save fails.
         Using ecn As New ExtSqlConnection(Context.ConnectionString)
            Try
               ecn.BeginTransaction()

               For Each EbJournaalpostRegel As EbJournaalpostRegel In m_regels
                  SaveRegelIntern(ecn, EbJournaalpostRegel)
               Next

               ecn.CommitTransaction()
            Catch e As Exception
               ecn.RollbackTransaction()
               Throw New EbException(EbExceptionCode.OpslaanJournaalpostregelMislukt, e.Message, e.InnerException)
            End Try
         End Using

         If (Not m_inkoopboek Is Nothing AndAlso m_inkoopboek.Inkoopfacturen.Count > 0)
            For Each CrediteurFactuur As EbCrediteurFactuur In m_inkoopboek.Inkoopfacturen
               CrediteurFactuur.Boekingsdatum = m_boekingsdatum
               CrediteurFactuur.Save()
            Next
         ElseIf (Not m_verkoopboek Is Nothing AndAlso m_verkoopboek.Verkoopfacturen.Count > 0)
            For Each DebiteurFactuur As EbDebiteurFactuur In m_verkoopboek.Verkoopfacturen
               DebiteurFactuur.Boekingsdatum = m_boekingsdatum
               DebiteurFactuur.Save()
            Next
         End If

         UpdateTellingen()
      End Sub

      ''' <summary>
      ''' Sla de gegevens van een aangepaste of een nieuwe regel op
      ''' </summary>
      ''' <param name="cn">De verbinding met de database voor het verwerken in een transactie</param>
      ''' <param name="regel">De regel die opgeslagen moet worden</param>
      ''' <remarks>
      ''' Het is ook mogelijk om een bestaande bonregel te muteren. In dat geval zal er reeds een bonregel
      ''' geweest zijn die opgehaald is en dus unieke gegevens van zichzelf heeft. Ook bij het muteren van
      ''' een bonregel zal dit onderdeel van de code worden doorlopen
      ''' </remarks>
      Private Sub SaveRegelIntern(cn As ExtSqlConnection, regel As EbJournaalpostRegel)
         Dim mutatie As New EbGrootboekMutatie

         If (Context.Filiaalnr = EbShared.ALLE_FILIALEN)
            Throw New EbException(EbExceptionCode.GrootboekmutatiesMoetenPerFiliaal, "Grootboekmutaties moeten op een filiaal geboekt worden en mogen niet zonder specifiek filiaal opgeslagen worden.")
         Else
            mutatie.Filiaalnr = Context.Filiaalnr
         End If
         mutatie.Grootboeknr = regel.Grootboeknr
         mutatie.Mutatienr = regel.Mutatienr
         mutatie.Kostenplaatsnr = regel.Kostenplaatsnr
         mutatie.Boekingsdatum = Me.Boekingsdatum
         mutatie.Mutatiedatum = regel.Mutatiedatum
         mutatie.Dagboeknr = Me.Dagboek.Dagboeknr
         mutatie.Omschrijving = regel.Omschrijving
         mutatie.Factuurnr = regel.Factuurnr
         mutatie.BedragDebet = regel.BedragDebet
         mutatie.BedragCredit = regel.BedragCredit
         mutatie.Journaalnr = Me.Journaalnr
         mutatie.Boekstuknr = regel.Boekstuknr
         mutatie.Leverancier = regel.Leverancier
         mutatie.GoederenOntvangstNr = regel.GoederenOntvangstNr
         ' Lines are always stored as not final. Only the EbJournaalpostVerwerk procedure turns
         ' them into final mutations.
         mutatie.Definitief = False

         EbGrootboekMutatie.Save(Context, cn, mutatie)

         ' The line keeps the number that Save left in mutatie. Later saves, payments and
         ' DeleteRegel all rely on regel.Mutatienr.
         regel.Mutatienr = mutatie.Mutatienr

         'Sla ook eventuele betalingen op
         If (regel.Grootboek.IsDebiteuren AndAlso Not regel.SubadministratieDebiteuren Is Nothing AndAlso regel.SubadministratieDebiteuren.TotaalBetalingen<>0)
            regel.SubadministratieDebiteuren.SaveBetalingen(cn, mutatie.Mutatienr, Me.Dagboek.Dagboeknr, mutatie.Omschrijving, Me.Journaalnr, mutatie.Boekstuknr, Me.Boekingsdatum)
         ElseIf (regel.Grootboek.IsCrediteuren AndAlso Not regel.SubadministratieCrediteuren Is Nothing AndAlso regel.SubadministratieCrediteuren.TotaalBetalingen<>0)
            regel.SubadministratieCrediteuren.SaveBetalingen(cn, mutatie.Mutatienr, Me.Dagboek.Dagboeknr, mutatie.Omschrijving, Me.Journaalnr, mutatie.Boekstuknr, Me.Boekingsdatum)
         End If
      End Sub

      ''' <summary>
      ''' Each call creates a new book object, so any invoices held by the previous one are dropped
      ''' from memory.
      ''' </summary>
      Private Sub SetInkoopVerkoopboek()
         If (EbDagboek.DagboekIsInkoopboek(Context, m_dagboek.Dagboeknr))
            m_inkoopboek = New EbInkoopboek(Context, Me)
            m_verkoopboek = Nothing
         ElseIf (EbDagboek.DagboekIsVerkoopboek(Context, m_dagboek.Dagboeknr))
            m_verkoopboek = New EbVerkoopboek(Context, Me)
            m_inkoopboek = Nothing
         Else
            m_inkoopboek = Nothing
            m_verkoopboek = Nothing
         End If
      End Sub

      ''' <summary>
      ''' Laad de journaalpost en vul zijn regels met de gegevens
      ''' </summary>
      ''' <param name="journaalnr">De unieke identificatie van de journaalpost</param>
      ''' <param name="definitief">Of de journaalpost definitief is</param>
      Private Sub BindData(journaalnr As Integer, definitief As Boolean)
         If (Me.Journaalnr <> journaalnr)
            m_journaalnr = journaalnr
            NotifyPropertyChanged("Journaalnr")
         End If
         If (m_definitief <> definitief)
            m_definitief = definitief
            NotifyPropertyChanged("Definitief")
         End If

         ' 1/1/1980 means no row has been read yet, so the first row's booking date wins. With no
         ' rows, the date stays 1/1/1980.
         m_boekingsdatum = #1/1/1980#
         ' The list is cleared in place so that bindings on Regels keep the same instance.
         m_regels.Clear()

         Dim sqlCommand As New ExtSqlCommand(My.Resources.SqlStatements.GetEbGrootboekMutatieRegels) With {.ConnectionString = Context.ConnectionString}
         sqlCommand.AddSqlParameter("@journaalnr", journaalnr)
         sqlCommand.AddSqlParameter("@definitief", definitief)
         Dim table As DataTable = sqlCommand.GetDataTable
         For Each rij As DataRow In table.Rows
            If (m_boekingsdatum = #1/1/1980#)
               m_boekingsdatum = CDate(rij("Boekingsdatum"))
            End If
            ' The day book is fetched again only when the row's number differs. If rows carry
            ' different day books, the last one read stays.
            If (m_dagboek Is Nothing OrElse m_dagboek.Dagboeknr <> CInt(rij("dagboeknr"))) Then
               m_dagboek = EbDagboek.GetById(Context, CInt(rij("dagboeknr")), False)
            End If
            Dim EbJournaalpostRegel As New EbJournaalpostRegel(Context, rij, Me, False)
            Me.Regels.Add(EbJournaalpostRegel)

            'Lees de betalingen opnieuw in indien betreft subadministraties
            If EbJournaalpostRegel.Grootboek.IsDebiteuren Then
               EbJournaalpostRegel.GetDebiteurenSubadministratie(EbJournaalpostRegel.Mutatienr)
            ElseIf EbJournaalpostRegel.Grootboek.IsCrediteuren Then
               EbJournaalpostRegel.GetCrediteurenSubadministratie(EbJournaalpostRegel.Mutatienr)
            End If
         Next

         ' This must run after the loop, because the day book is only known from the rows.
         SetInkoopVerkoopboek()

         UpdateTellingen()
      End Sub

      ''' <summary>
      ''' Kijk of het dagboek bestaat in het geval dat er een dagboek is opgegeven
      ''' </summary>
      Private Sub ControleerDagboek()
         If (Me.Dagboek Is Nothing) Then
            Throw New EbException(EbExceptionCode.DagboekBestaatNiet, "Dagboek bestaat niet.")
         Else
            If (Not EbDagboek.Exists(Context, Me.Dagboek.Dagboeknr)) Then
               Throw New EbException(EbExceptionCode.DagboekBestaatNiet, String.Format("Dagboeknummer {0} bestaat niet.", Me.Dagboek.Dagboeknr))
            End If
         End If
      End Sub

      ''' <summary>
      ''' Zoek het journaalnr op dat voor dit dagboek kan worden gemaakt
      ''' </summary>
      ''' <param name="dagboek">Het dagboek</param>
      ''' <returns>Indien een niet-definitieve journaalpost voor dit dagboek is gevonden, dan wordt het journaalnr daarvan teruggegeven, anders wordt -1 teruggegeven</returns>
      ''' <remarks>
      ''' Het kan zo zijn dat meerdere medewerkers dezelfde dagboeken gebruiken.
      ''' Alleen een medewerker kan echter op zijn groep zien wat hij van een dergelijk dagboek heeft gebufferd.
      ''' Het voordeel is dat zo'n medewerker de overige journaalposten van een dergelijk dagboek kan afleveren
      ''' </remarks>
      Private Function FindJournaalnrDagboek(dagboek As EbDagboek) As Integer
         ' The lookup is limited to the current employee, so open entries of other employees for
         ' the same day book are not reused.
         Dim sqlCommand As New ExtSqlCommand(My.Resources.SqlStatements.FindEbJournaalnrDagboek) With {.ConnectionString = Context.ConnectionString}
         sqlCommand.AddSqlParameter("@medewerkernr", Context.Medewerkernr)
         sqlCommand.AddSqlParameter("@dagboeknr", dagboek.Dagboeknr)
         Dim rij As DataRow = sqlCommand.GetFirstDatarow
         If (rij Is Nothing) Then
            Return -1
         Else
            Return CInt(rij("Journaalnr"))
         End If
      End Function

      ''' <summary>
      ''' Haal een journaalnummer op
      ''' </summary>
      ''' <returns>Het journaalnummer</returns>
      Private Function GetJournaalnr(connection As ExtSqlConnection, definitief As Boolean) As Integer
         Dim sqlCommand As New ExtSqlCommand(connection, My.Resources.SqlStatements.GetEbJournaalnr)
         sqlCommand.AddSqlParameter("@definitief", SqlDbType.Int, 4, IIf(definitief, 1, 0))

         Return CInt(sqlCommand.GetFirstDataRow()("journaalnr"))
      End Function

      ''' <summary>
      ''' Verwerk de regels naar grootboekmutaties
      ''' </summary>
      Private Sub MaakDefinitief(connection As ExtSqlConnection, tijdelijkJournaalnr As Integer, definitiefJournaalnr As Integer)
         ' This runs on the caller's connection and transaction. It moves the temporary number to
         ' the final one for this employee.
         Dim sqlCommand As New ExtSqlCommand(connection, "EbJournaalpostVerwerk", True)
         sqlCommand.AddSqlParameter("@tijdelijkJournaalnr", tijdelijkJournaalnr)
         sqlCommand.AddSqlParameter("@definitiefJournaalnr", definitiefJournaalnr)
         sqlCommand.AddSqlParameter("@medewerkernr", Context.Medewerkernr)
         sqlCommand.ExecuteNonQuery()
      End Sub
#End Region

#Region " Public Methods "
      ''' <summary>
      ''' Maak een nieuwe regel die later gebruikt kan worden vor een grootboekmutatie
      ''' </summary>
      Public Function CreateRegel() As EbJournaalpostRegel
         Return (New EbJournaalpostRegel(Context, Me, True))
      End Function

      ''' <summary>
      ''' Sla de gegevens van een aangepaste of een nieuwe regel op
      ''' </summary>
      ''' <param name="regel">De regel die opgeslagen moet worden</param>
      ''' <remarks>
      ''' Het is ook mogelijk om een bestaande bonregel te muteren. In dat geval zal er reeds een bonregel
      ''' geweest zijn die opgehaald is en dus unieke gegevens van zichzelf heeft. Ook bij het muteren van
      ''' een bonregel zal dit onderdeel van de code worden doorlopen
      ''' </remarks>
      Public Sub SaveRegel(regel As EbJournaalpostRegel)
         ' Invalid lines are ignored without an exception, so callers cannot tell a skipped save
         ' from a successful one.
         If (Not regel.IsValid) Then
            Return
         End If

         Using ecn As New ExtSqlConnection(Context.ConnectionString)
            Try
               ecn.BeginTransaction()
               SaveRegelIntern(ecn, regel)
               ecn.CommitTransaction()
            Catch e As Exception
               ecn.RollbackTransaction()
               Throw New EbException(EbExceptionCode.OpslaanJournaalpostregelMislukt, e.Message, e.InnerException)
            End Try
         End Using

         ' The list is changed only after the commit, so a failed save leaves Regels and the
         ' totals unchanged.
         If (Not m_regels.Contains(regel)) Then
            m_regels.Add(regel)
         End If
         UpdateTellingen()
      End Sub

      ''' <summary>
      ''' Verwijder een journaalpostregel
      ''' </summary>
      ''' <param name="regel">De regel die verwijderd moet worden</param>
      Public Sub DeleteRegel(regel As EbJournaalpostRegel)
         Using ecn As New ExtSqlConnection(Context.ConnectionString)
            Try
               ecn.BeginTransaction()

               'Verwijder eventuele bijbehorende betalingen
               If (regel.Grootboek.IsDebiteuren AndAlso Not regel.SubadministratieDebiteuren Is Nothing AndAlso regel.SubadministratieDebiteuren.TotaalBetalingen<>0)
                  ' Payments are read through Context, outside the open transaction, and are
                  ' deleted before the ledger mutation inside it.
                  Dim betalingen As BindingList(Of EbDebiteurBetaling) = EbDebiteurBetaling.GetByMutatienr(Me.Context, regel.Mutatienr)
                  For Each betaling As EbDebiteurBetaling In betalingen
                     EbDebiteurBetaling.Delete(Me.Context, ecn, betaling.Betalingnr)
                  Next
               ElseIf (regel.Grootboek.IsCrediteuren AndAlso Not regel.SubadministratieCrediteuren Is Nothing AndAlso regel.SubadministratieCrediteuren.TotaalBetalingen<>0)
                  Dim betalingen As BindingList(Of EbCrediteurBetaling) = EbCrediteurBetaling.GetByMutatienr(Me.Context, regel.Mutatienr)
                  For Each betaling As EbCrediteurBetaling In betalingen
                     EbCrediteurBetaling.Delete(Me.Context, ecn, betaling.Betalingnr)
                  Next
               End If
               'Verwijder de eventuele debiteuren-, crediteurenmutaties en grootboekmutaties
               EbGrootboekMutatie.Delete(Me.Context, ecn, regel.Filiaalnr, regel.Grootboeknr, regel.Mutatienr)

               ecn.CommitTransaction()
            Catch e As Exception
               ecn.RollbackTransaction()
               Throw New EbException(EbExceptionCode.VerwijderenJournaalpostregelMislukt, e.Message, e.InnerException)
            End Try
         End Using
         ' The line is removed from memory only after the database delete has committed.
         If (m_regels.Contains(regel))
            m_regels.Remove(regel)
         End If
         UpdateTellingen()
      End Sub

      Public Sub AddSluitRegel()
         'Als het boekdagboek niet eerder bekend was of verwijderd is, voeg dan het journaaldagboek als sluitregel toe
         ControleerDagboek()

         If (Context.Filiaalnr=EbShared.ALLE_FILIALEN)
            Throw New EbException(EbExceptionCode.GrootboekmutatiesMoetenPerFiliaal, "Journaalpostregels moeten op een filiaal geboekt worden en mogen niet zonder specifiek filiaal geboekt worden.")
         End If

         'Als het Grootboeknr groter is dan 0 dan is dit wel degelijk bekend
         If (Dagboek.Grootboeknr > 0 AndAlso Not Me.Sluitend) Then
            Dim regel As New EbJournaalpostRegel(Context, Me, False)

            regel.Filiaalnr = Context.Filiaalnr
            regel.Grootboeknr = Dagboek.Grootboeknr
            regel.Mutatienr = 0
            regel.Kostenplaatsnr = 0
            regel.Mutatiedatum = Boekingsdatum
            regel.Omschrijving = String.Format("Sluitboeking dagboek {0}", Dagboek.Dagboeknr)
            regel.Factuurnr = 0
            regel.BedragDebet = 0
            regel.BedragCredit = 0

            Dim grootboekBedrag As Decimal = TotaalDebet - TotaalCredit
            If (grootboekBedrag < 0)
               grootboekBedrag *= -1
            End If
            If (TotaalDebet > TotaalCredit) Then
               regel.BedragCredit = grootboekBedrag
            Else
               regel.BedragDebet = grootboekBedrag
            End If

            If (Me.Regels.Count > 0)
               ' The closing line takes the document number of the last line. An empty list leaves
               ' the line's default.
               regel.Boekstuknr = Me.Regels.Last.Boekstuknr
            End If
            regel.Leverancier = 0
            regel.GoederenOntvangstNr = 0
            ' The closing line is stored with Blokkade set, unlike lines created through
            ' CreateRegel.
            regel.Blokkade = True
            regel.Definitief = False
            ' Because this goes through SaveRegel, an invalid closing line is skipped without an
            ' error.
            SaveRegel(regel)
         End If
      End Sub

      ''' <summary>
      ''' Verwerk de journaalpostregels
      ''' </summary>
      Public Sub Verwerk()
         ControleerDagboek()
         If (Not IsDate(Boekingsdatum)) Then
            Throw New EbException(EbExceptionCode.BoekingsdatumOngeldig, String.Format("De boekingsdatum {0} is ongeldig.", Boekingsdatum))
         End If
         ' Only a balanced entry can be made final. AddSluitRegel can balance it first.
         If (Not Sluitend) Then
            Throw New EbException(EbExceptionCode.JournaalpostIsNietSluitend, String.Format("De journaalpost met journaalnummer {0} is niet sluitend.", Me.Journaalnr))
         End If

         Dim definitiefJournaalnr As Integer
         Using ecn As New ExtSqlConnection(Context.ConnectionString)
            Try
               ecn.BeginTransaction()

               ' The final number is drawn through the same connection, inside the transaction.
               Dim volgnr As New EbVolgnummer(Context, ecn, "Journaalnr")
               definitiefJournaalnr = volgnr.volgnummer
               MaakDefinitief(ecn, m_journaalnr, definitiefJournaalnr)

               ecn.CommitTransaction()
            Catch e As Exception
               ecn.RollbackTransaction()
               Throw New EbException(EbExceptionCode.VerwerkenJournaalpostMislukt, e.Message, e.InnerException)
            End Try
         End Using
         ' The entry is reloaded only after the commit, reading the rows as final under the
         ' new number.
         BindData(definitiefJournaalnr, True)
      End Sub

      ''' <summary>
      ''' Verwijder alle niet-definitieve regels van de huidige journaalpost
      ''' </summary>
      Public Sub VerwijderJournaalpostCompleet()
         ' This runs without a transaction and touches only the database. Regels and the totals
         ' keep their values until the entry is reloaded.
         Dim sqlCommand As New ExtSqlCommand("EbJournaalpostDelete", True, Context.ConnectionString)
         sqlCommand.AddSqlParameter("@journaalnr", m_journaalnr)
         sqlCommand.ExecuteNonQuery()
      End Sub

      Private Sub NotifyPropertyChanged(info As String)
         RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
      End Sub
#End Region

   End Class
End Namespace
