' Represents one purchase invoice received from a creditor as a bindable object: it raises
' PropertyChanged on changes, fills itself from a DataRow and writes itself back through stored
' procedures. Three amounts are linked. Setting the invoice amount, the VAT code or the discount
' percentage recomputes the VAT amount and the discount amount, and setting the discount amount
' recomputes the percentage. Shared functions look invoices up by key, by boekstuknr or by
' journaalnr, and each builds its objects through the DataRow constructor. CreateNulfactuur
' prepares a new invoice whose amount stays 0. Because the derived amounts read the VAT
' percentage, both constructors load a VAT code before any amount is set.
#Region "Imports"
Imports System.ComponentModel

Imports Prinevia.QuickORM
#End Region

Namespace EasyBook
''' <summary>
''' Relies on the base class EbObject for Context, which supplies the VAT-code lookups, the
''' connection string and the Medewerkernr sent on save.
''' </summary>
Public Class EbCrediteurFactuur
    Inherits EbObject
#Region "Implements INotifyPropertyChanged"
    Implements INotifyPropertyChanged
#End Region

#Region "Members"
    ''' <summary>
    ''' Callers cannot set this directly; only FillByDatarow and Save write it, and Save treats 0 or
    ''' less as not yet numbered.
    ''' </summary>
    Private m_internFactuurnr As Integer
    Private m_filiaalnr As Integer
    Private m_crediteurnr As Integer
    Private m_factuurnrLeverancier As String
    ''' <summary>
    ''' Both its setter and FillByDatarow write this without raising PropertyChanged.
    ''' </summary>
    Private m_nulfactuur As Boolean

    Private m_boekingsdatum As Date
    Private m_dagboeknr As Integer
    Private m_factuurbedrag As Decimal
    Private m_journaalnr As Integer
    Private m_boekstuknr As Integer
    Private m_betaaltermijn As Integer
    Private m_betaaltermijnBetalingskorting As Integer
    Private m_datumBetaalopdracht As Date
    Private m_betaalopdrachtnr As Integer
    Private m_betalingAfgeschreven As Boolean
    Private m_bedragKredietbeperking As Decimal
    Private m_bedragBetalingskorting As Decimal

    Private m_specificatienr As Integer
    Private m_factuurdatum As Date
    Private m_blokkade As Boolean
    Private m_definitief As Boolean
    ''' <summary>
    ''' Loaded with id 2 by both constructors, so the derived-amount formulas have a percentage
    ''' before any amount is set; the BTWCode setter replaces it by lookup.
    ''' </summary>
    Private m_bTWCode As EbBTWCode
    ''' <summary>
    ''' Derived VAT share of the gross invoice amount. Save does not send it, so after loading it
    ''' comes from Factuurbedrag and the current VAT code.
    ''' </summary>
    Private m_btwBedrag As Decimal
    ''' <summary>
    ''' Discount as a percentage of the amount without VAT. Save does not store it; on load it is
    ''' rebuilt from BedragBetalingskorting.
    ''' </summary>
    Private m_betalingskortingPercentage As Decimal
#End Region

#Region "Properties"
    Public ReadOnly Property InternFactuurnr As Integer
        Get
            Return m_internFactuurnr
        End Get
    End Property

    ''' <summary>
    ''' Like most setters here, this raises PropertyChanged only when the value actually changes, so
    ''' assigning the same value again causes no refresh in bound views.
    ''' </summary>
    Public Property Filiaalnr As Integer
        Get
            Return m_filiaalnr
        End Get
        Set(ByVal value As Integer)
            If m_filiaalnr <> value Then
                m_filiaalnr = value
                NotifyPropertyChanged("Filiaalnr")
            End If
        End Set
    End Property

    Public Property Crediteurnr As Integer
        Get
            Return m_crediteurnr
        End Get
        Set(ByVal value As Integer)
            If m_crediteurnr <> value Then
                m_crediteurnr = value
                NotifyPropertyChanged("Crediteurnr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VB's &lt;&gt; on strings treats Nothing and an empty string as equal, so switching between
    ''' those two raises no notification.
    ''' </summary>
    Public Property FactuurnrLeverancier As String
        Get
            Return m_factuurnrLeverancier
        End Get
        Set(ByVal value As String)
            If m_factuurnrLeverancier <> value Then
                m_factuurnrLeverancier = value
                NotifyPropertyChanged("FactuurnrLeverancier")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other setters, this one neither compares nor notifies, so bound views do not see
    ''' changes to it.
    ''' </summary>
    Public Property Nulfactuur As Boolean
        Get
            Return m_nulfactuur
        End Get
        Set(value As Boolean)
            m_nulfactuur = value
        End Set
    End Property

    Public Property Boekingsdatum As Date
        Get
            Return m_boekingsdatum
        End Get
        Set(ByVal value As Date)
            If m_boekingsdatum <> value Then
                m_boekingsdatum = value
                NotifyPropertyChanged("Boekingsdatum")
            End If
        End Set
    End Property

    Public Property Dagboeknr As Integer
        Get
            Return m_dagboeknr
        End Get
        Set(ByVal value As Integer)
            If m_dagboeknr <> value Then
                m_dagboeknr = value
                NotifyPropertyChanged("Dagboeknr")
            End If
        End Set
    End Property

    Public Property Factuurbedrag As Decimal
        Get
            Return m_factuurbedrag
        End Get
        Set(ByVal value As Decimal)
            If m_factuurbedrag <> value Then
                m_factuurbedrag = value
                NotifyPropertyChanged("Factuurbedrag")

                ' The amount is treated as including VAT. With 121 and a 21 percent code, 121 /
                ' (100 + 21) * 21 gives a VAT amount of 21.
                m_btwBedrag = m_factuurbedrag / (100 + m_bTWCode.Percentage) * m_bTWCode.Percentage
                NotifyPropertyChanged("BtwBedrag")

                ' The discount applies to the amount without VAT. Continuing the example at 2
                ' percent, (121 - 21) * 2 / 100 gives 2.
                m_bedragBetalingskorting = (m_factuurbedrag - m_btwBedrag) * m_betalingskortingPercentage / 100
                NotifyPropertyChanged("BedragBetalingskorting")
            End If
        End Set
    End Property

    Public Property Journaalnr As Integer
        Get
            Return m_journaalnr
        End Get
        Set(ByVal value As Integer)
            If m_journaalnr <> value Then
                m_journaalnr = value
                NotifyPropertyChanged("Journaalnr")
            End If
        End Set
    End Property

    Public Property Boekstuknr As Integer
        Get
            Return m_boekstuknr
        End Get
        Set(ByVal value As Integer)
            If m_boekstuknr <> value Then
                m_boekstuknr = value
                NotifyPropertyChanged("Boekstuknr")
            End If
        End Set
    End Property

    Public Property Betaaltermijn As Integer
        Get
            Return m_betaaltermijn
        End Get
        Set(ByVal value As Integer)
            If m_betaaltermijn <> value Then
                m_betaaltermijn = value
                NotifyPropertyChanged("Betaaltermijn")
            End If
        End Set
    End Property

    Public Property BetaaltermijnBetalingskorting As Integer
        Get
            Return m_betaaltermijnBetalingskorting
        End Get
        Set(ByVal value As Integer)
            If m_betaaltermijnBetalingskorting <> value Then
                m_betaaltermijnBetalingskorting = value
                NotifyPropertyChanged("BetaaltermijnBetalingskorting")
            End If
        End Set
    End Property

    Public Property DatumBetaalopdracht As Date
        Get
            Return m_datumBetaalopdracht
        End Get
        Set(ByVal value As Date)
            If m_datumBetaalopdracht <> value Then
                m_datumBetaalopdracht = value
                NotifyPropertyChanged("DatumBetaalopdracht")
            End If
        End Set
    End Property

    Public Property Betaalopdrachtnr As Integer
        Get
            Return m_betaalopdrachtnr
        End Get
        Set(ByVal value As Integer)
            If m_betaalopdrachtnr <> value Then
                m_betaalopdrachtnr = value
                NotifyPropertyChanged("Betaalopdrachtnr")
            End If
        End Set
    End Property

    Public Property BetalingAfgeschreven As Boolean
        Get
            Return m_betalingAfgeschreven
        End Get
        Set(ByVal value As Boolean)
            If m_betalingAfgeschreven <> value Then
                m_betalingAfgeschreven = value
                NotifyPropertyChanged("BetalingAfgeschreven")
            End If
        End Set
    End Property

    Public Property BedragKredietbeperking As Decimal
        Get
            Return m_bedragKredietbeperking
        End Get
        Set(ByVal value As Decimal)
            If m_bedragKredietbeperking <> value Then
                m_bedragKredietbeperking = value
                NotifyPropertyChanged("BedragKredietbeperking")
            End If
        End Set
    End Property

    Public Property BedragBetalingskorting As Decimal
        Get
            Return m_bedragBetalingskorting
        End Get
        Set(ByVal value As Decimal)
            If m_bedragBetalingskorting <> value Then
                m_bedragBetalingskorting = value
                NotifyPropertyChanged("BedragBetalingskorting")

                ' Guarded on the invoice amount so that a discount entered before any amount does
                ' not divide by zero; in that case the percentage keeps its old value.
                If m_factuurbedrag <> 0 Then
                    ' Inverse of the Factuurbedrag formula: a discount of 2 on 121 with 21 VAT
                    ' gives 2 * 100 / (121 - 21) = 2 percent. The percentage field is written
                    ' directly, so its setter's recalculation of the amount is not triggered.
                    m_betalingskortingPercentage = m_bedragBetalingskorting * 100 / (m_factuurbedrag - m_btwBedrag)
                    NotifyPropertyChanged("BetalingskortingPercentage")
                End If
            End If
        End Set
    End Property

    Public Property Specificatienr As Integer
        Get
            Return m_specificatienr
        End Get
        Set(ByVal value As Integer)
            If m_specificatienr <> value Then
                m_specificatienr = value
                NotifyPropertyChanged("Specificatienr")
            End If
        End Set
    End Property

    Public Property Factuurdatum As Date
        Get
            Return m_factuurdatum
        End Get
        Set(ByVal value As Date)
            If m_factuurdatum <> value Then
                m_factuurdatum = value
                NotifyPropertyChanged("Factuurdatum")
            End If
        End Set
    End Property

    Public Property Blokkade As Boolean
        Get
            Return m_blokkade
        End Get
        Set(ByVal value As Boolean)
            If m_blokkade <> value Then
                m_blokkade = value
                NotifyPropertyChanged("Blokkade")
            End If
        End Set
    End Property
    Public Property Definitief As Boolean
        Get
            Return m_definitief
        End Get
        Set(value As Boolean)
            If m_definitief <> value Then
                m_definitief = value
                NotifyPropertyChanged("Definitief")
            End If
        End Set
    End Property
    ''' <summary>
    ''' The setter looks the code up through the context and always notifies and recomputes, even
    ''' when the same code is set again. The VAT amount is derived first because the discount
    ''' formula subtracts it.
    ''' </summary>
    Public Property BTWCode As Integer
        Get
            Return m_bTWCode.Btwcode
        End Get
        Set(value As Integer)
            m_bTWCode = EbBTWCode.GetById(Context, value)
            NotifyPropertyChanged("BTWCode")

            m_btwBedrag = m_factuurbedrag / (100 + m_bTWCode.Percentage) * m_bTWCode.Percentage
            NotifyPropertyChanged("BtwBedrag")

            m_bedragBetalingskorting = (m_factuurbedrag - m_btwBedrag) * m_betalingskortingPercentage / 100
            NotifyPropertyChanged("BedragBetalingskorting")
        End Set
    End Property

    ''' <summary>
    ''' Gives callers the looked-up object itself, for when they need more than the code number,
    ''' such as its Percentage.
    ''' </summary>
    Public ReadOnly Property BTWCodeClass As EbBTWCode
        Get
            Return m_bTWCode
        End Get
    End Property

    ''' <summary>
    ''' Assigning this overrides the derived value without recomputing the discount. The next change
    ''' to Factuurbedrag, BTWCode or the percentage derives it again.
    ''' </summary>
    Public Property BtwBedrag As Decimal
        Get
            Return m_btwBedrag
        End Get
        Set(value As Decimal)
            If m_btwBedrag <> value Then
                m_btwBedrag = value
                NotifyPropertyChanged("BtwBedrag")
            End If
        End Set
    End Property

    Public Property BetalingskortingPercentage As Decimal
        Get
            Return m_betalingskortingPercentage
        End Get
        Set(value As Decimal)
            If m_betalingskortingPercentage <> value Then
                m_betalingskortingPercentage = value
                NotifyPropertyChanged("BetalingskortingPercentage")

                ' Writes the discount field rather than the BedragBetalingskorting property, so
                ' the reverse calculation is not run and the two setters cannot call each other in
                ' a loop.
                m_bedragBetalingskorting = (m_factuurbedrag - m_btwBedrag) * m_betalingskortingPercentage / 100
                NotifyPropertyChanged("BedragBetalingskorting")
            End If
        End Set
    End Property

#End Region

#Region "Constructors"
    Public Sub New(ByVal context As EbContext)
        MyBase.New(context)
        ' Fetched before anything else because the Factuurbedrag and BetalingskortingPercentage
        ' setters read its percentage.
        m_bTWCode = EbBTWCode.GetById(Me.Context, 2)
    End Sub

    Public Sub New(ByVal context As EbContext, ByVal dr As DataRow)
        MyBase.New(context)
        m_bTWCode = EbBTWCode.GetById(Me.Context, 2)

        ' Row values pass through the public setters only after the VAT code from the constructor
        ' is in place.
        FillByDatarow(dr)
    End Sub
#End Region

#Region "Shared functions for New"
    ''' <summary>
    ''' Returns a new invoice that is not yet stored, for the branch held in the context; the caller
    ''' must still call Save. The invoice amount stays 0, so the derived VAT and discount amounts
    ''' come out as 0.
    ''' </summary>
    Public Shared Function CreateNulfactuur(context As EbContext, crediteurnr As Integer) As EbCrediteurFactuur
        Dim factuur = New EbCrediteurFactuur(context)
        factuur.Filiaalnr = context.Filiaalnr
        factuur.Crediteurnr = crediteurnr
        factuur.Boekingsdatum = Now.Date
        factuur.Factuurdatum = Now.Date
        ' The same date that Save substitutes for an unset payment-order date.
        factuur.DatumBetaalopdracht = #01/01/1980#
        factuur.Dagboeknr = EbDagboek.GetInkoopboek(context).Dagboeknr

        Dim volgnummer = New EbVolgnummer(context, "NulfactuurnrCrediteur")
        ' The supplier invoice number is built from the sequence value, giving text like
        ' "Nulfactuur 17" for a value of 17.
        factuur.FactuurnrLeverancier = String.Format("Nulfactuur {0}", volgnummer.Volgnummer)

        factuur.Nulfactuur = True
        ' Set through the property so the derived amounts are recomputed with the zero VAT code.
        factuur.BTWCode = EbBTWCode.GetNul(context).Btwcode

        Return factuur
    End Function
#End Region

#Region "Shared functons for Get"
    ''' <summary>
    ''' When dr is Nothing, every field keeps its default. The identifier and Nulfactuur go straight
    ''' to their fields, and the rest go through the setters, which raise PropertyChanged. Values
    ''' are converted implicitly from Object, so a DBNull in any of these columns makes the
    ''' conversion throw. The VAT code is not read from the row and stays the one set by the
    ''' constructor.
    ''' </summary>
    Private Sub FillByDatarow(ByVal dr As DataRow)
        If dr IsNot Nothing Then
            m_internFactuurnr = dr.Item("InternFactuurnr")
            Filiaalnr = dr.Item("Filiaalnr")
            Crediteurnr = dr.Item("Crediteurnr")
            FactuurnrLeverancier = dr.Item("FactuurnrLeverancier")
            m_nulfactuur = dr.Item("Nulfactuur")

            Boekingsdatum = dr.Item("Boekingsdatum")
            Dagboeknr = dr.Item("Dagboeknr")
            ' Here the order matters. The amount setter derives VAT and a discount of 0, because
            ' the percentage is still 0. The stored discount that follows then sets the
            ' percentage. If BedragBetalingskorting came first, it would skip the percentage
            ' because the amount is 0, and Factuurbedrag would then overwrite the stored discount
            ' with 0.
            Factuurbedrag = dr.Item("Factuurbedrag")
            Journaalnr = dr.Item("Journaalnr")
            Boekstuknr = dr.Item("Boekstuknr")
            Betaaltermijn = dr.Item("Betaaltermijn")
            BetaaltermijnBetalingskorting = dr.Item("BetaaltermijnBetalingskorting")
            DatumBetaalopdracht = dr.Item("DatumBetaalopdracht")
            Betaalopdrachtnr = dr.Item("Betaalopdrachtnr")
            BetalingAfgeschreven = dr.Item("BetalingAfgeschreven")
            BedragKredietbeperking = dr.Item("BedragKredietbeperking")
            BedragBetalingskorting = dr.Item("BedragBetalingskorting")
            Specificatienr = dr.Item("Specificatienr")
            Factuurdatum = dr.Item("Factuurdatum")
            Blokkade = dr.Item("Blokkade")
            Definitief = dr.Item("Definitief")
        End If
    End Sub

    ''' <summary>
    ''' Selects by the four key values with a SQL statement kept in the resources. GetById and
    ''' Exists treat a result of Nothing as no match.
    ''' </summary>
    Private Shared Function GetDatarowById(ByVal context As EbContext, filiaalnr As Integer, crediteurnr As Integer, factuurnrLeverancier As String, nulfactuur As Boolean) As DataRow
        Dim db As New ExtSqlCommand(My.Resources.SqlStatements.GetEbCrediteurFactuurById, False, context.ConnectionString)
        db.AddSqlParameter("@filiaalnr", filiaalnr)
        db.AddSqlParameter("@crediteurnr", crediteurnr)
        db.AddSqlParameter("@factuurnrLeverancier", factuurnrLeverancier)
        db.AddSqlParameter("@nulfactuur", nulfactuur)

        Return db.GetFirstDataRow
    End Function

    ''' <summary>
    ''' Checks only within one creditor. Any saved invoice with that boekstuknr makes the result
    ''' False, including the invoice currently being edited.
    ''' </summary>
    Public Shared Function IsBoekstuknrUniek(ByVal context As EbContext, ByVal crediteurnr As Integer, ByVal boekstuknr As Integer) As Boolean
        Dim facturen = EbCrediteurFactuur.GetByBoekstuknr(context, crediteurnr, boekstuknr)
        Return (facturen.Count = 0)
    End Function

    Public Shared Function GetBoekstuknr(context As EbContext) As Integer
        ' The number comes from the CrediteurBoekstuknr sequence through EbVolgnummer.
        Dim vNummer = New EbVolgnummer(context, "CrediteurBoekstuknr")
        Return vNummer.Volgnummer
    End Function
#End Region

#Region "Shared functions for CRUD-operations "
    Public Function Save() As Integer
        ' Runs on a connection built from the context's connection string.
        Return Save(Nothing)
    End Function

    ''' <summary>
    ''' Sends every stored field plus the internal number to the stored procedure, then reads its
    ''' return value: -10 means the invoice is already final, and a positive value is the internal
    ''' number. A non-Nothing connection replaces the command's own, so the save can share a
    ''' caller's connection. The method returns the ExecuteNonQuery row count, not the invoice
    ''' number.
    ''' </summary>
    Public Function Save(ByVal connection As ExtSqlConnection) As Integer
        Dim cmd As New ExtSqlCommand("EbCrediteurFactuurSave", True, Context.ConnectionString)
        If connection IsNot Nothing Then
            cmd.Connection = connection
        End If

        ' 0 for an invoice that has been neither loaded nor saved.
        cmd.AddSqlParameter("@Internfactuurnr", InternFactuurnr)

        cmd.AddSqlParameter("@filiaalnr", Filiaalnr)
        cmd.AddSqlParameter("@crediteurnr", Crediteurnr)
        cmd.AddSqlParameter("@factuurnrLeverancier", Data.SqlDbType.NVarChar, 20, FactuurnrLeverancier)
        cmd.AddSqlParameter("@nulfactuur", Nulfactuur)

        cmd.AddSqlParameter("@boekingsdatum", Boekingsdatum)
        cmd.AddSqlParameter("@dagboeknr", Dagboeknr)
        cmd.AddSqlParameter("@factuurbedrag", Factuurbedrag)
        cmd.AddSqlParameter("@journaalnr", Journaalnr)
        cmd.AddSqlParameter("@boekstuknr", Boekstuknr)
        cmd.AddSqlParameter("@betaaltermijn", Betaaltermijn)
        ' The stored payment-order date falls back to this fixed date when DatumBetaalopdracht
        ' was never set.
        cmd.AddSqlParameter("@datumBetaalopdracht", If(DatumBetaalopdracht = Date.MinValue, #01/01/1980#, DatumBetaalopdracht))
        cmd.AddSqlParameter("@betaalopdrachtnr", Betaalopdrachtnr)
        cmd.AddSqlParameter("@betalingAfgeschreven", BetalingAfgeschreven)
        cmd.AddSqlParameter("@bedragKredietbeperking", BedragKredietbeperking)
        cmd.AddSqlParameter("@betaaltermijnBetalingskorting", BetaaltermijnBetalingskorting)
        cmd.AddSqlParameter("@bedragBetalingskorting", BedragBetalingskorting)
        cmd.AddSqlParameter("@specificatienr", Specificatienr)
        cmd.AddSqlParameter("@factuurdatum", Factuurdatum)
        cmd.AddSqlParameter("@blokkade", Blokkade)
        ' The employee comes from the context, not from the invoice.
        cmd.AddSqlParameter("@medewerkernr", Context.Medewerkernr)
        cmd.AddSqlParameter("@definitief", Definitief)

        Dim returnParam As New SqlClient.SqlParameter("@returnValue", Data.SqlDbType.Int)
        returnParam.Direction = Data.ParameterDirection.ReturnValue
        cmd.Parameters.Add(returnParam)

        Dim returnValue = cmd.ExecuteNonQuery
        ' The return parameter is only filled once ExecuteNonQuery has finished, so it is read
        ' after that call.
        Dim nieuwFactuurnr As Integer = CInt(returnParam.Value)
        ' Checked before the number is adopted, so a rejected save leaves InternFactuurnr
        ' unchanged.
        If nieuwFactuurnr = -10 Then
            Throw New EbException(EbExceptionCode.CrediteurFactuurKanNietGewijzigdWorden, "De inkoopfactuur is al definitief.")
        End If

        ' The returned number is adopted only when the field holds 0 or less and the return is
        ' positive. VB's And evaluates both sides.
        If m_internFactuurnr <= 0 And nieuwFactuurnr > 0 Then
            m_internFactuurnr = nieuwFactuurnr
            NotifyPropertyChanged("InternFactuurnr")
        End If

        Return returnValue
    End Function

    ''' <summary>
    ''' Shared, so no loaded object is needed; the invoice is named by branch, creditor, factuurnr
    ''' and the zero-invoice flag. A return of -10 means the invoice is already final and raises an
    ''' exception; otherwise the method returns the ExecuteNonQuery row count.
    ''' </summary>
    Public Shared Function Delete(context As EbContext, filiaalnr As Integer, crediteurnr As Integer, factuurnr As Integer, nulfactuur As Boolean) As Integer
        Dim cmd As New ExtSqlCommand("EbCrediteurFactuurDelete", True, context.ConnectionString)
        cmd.AddSqlParameter("@filiaalnr", filiaalnr)
        cmd.AddSqlParameter("@crediteurnr", crediteurnr)
        cmd.AddSqlParameter("@factuurnr", factuurnr)
        cmd.AddSqlParameter("@nulfactuur", nulfactuur)

        Dim returnParam As New SqlClient.SqlParameter("@returnValue", Data.SqlDbType.Int)
        returnParam.Direction = Data.ParameterDirection.ReturnValue
        cmd.Parameters.Add(returnParam)

        Dim returnValue = cmd.ExecuteNonQuery
        ' Read through SqlValue as SqlInt32, whose Value throws SqlNullValueException if the
        ' parameter holds null.
        Dim deleteReturnNumber = CType(returnParam.SqlValue, SqlTypes.SqlInt32).Value

        If deleteReturnNumber = -10 Then
            Throw New EbException(EbExceptionCode.CrediteurFactuurKanNietVerwijderdWorden, "De inkoopfactuur is al definitief.")
        End If

        Return returnValue
    End Function
#End Region

#Region "Shared functons for Get"
    ''' <summary>
    ''' Returns Nothing when no row matches the four key values.
    ''' </summary>
    Public Shared Function GetById(context As EbContext, filiaalnr As Integer, crediteurnr As Integer, factuurnrLeverancier As String, nulfactuur As Boolean) As EbCrediteurFactuur
        Dim dr = EbCrediteurFactuur.GetDatarowById(context, filiaalnr, crediteurnr, factuurnrLeverancier, nulfactuur)
        If dr IsNot Nothing Then
            Return New EbCrediteurFactuur(context, dr)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The list is created up front, so the caller gets an empty list rather than Nothing when
    ''' nothing matches. A BindingList can be bound to a grid directly.
    ''' </summary>
    Public Shared Function GetByBoekstuknr(context As EbContext, crediteurnr As Integer, boekstuknr As Integer) As BindingList(Of EbCrediteurFactuur)
        Dim factuurList As New BindingList(Of EbCrediteurFactuur)

        Dim db As New ExtSqlCommand(My.Resources.SqlStatements.GetEbCrediteurFactuurByCrediteurnrAndBoekstuknr, False, context.ConnectionString)
        db.AddSqlParameter("@crediteurnr", crediteurnr)
        db.AddSqlParameter("@boekstuknr", boekstuknr)

        Dim dt = db.GetDataTable
        For Each dr As DataRow In dt.Rows
            factuurList.Add(New EbCrediteurFactuur(context, dr))
        Next
        Return factuurList
    End Function

    Public Shared Function GetByJournaalnr(context As EbContext, journaalnr As Integer, definitief As Boolean) As BindingList(Of EbCrediteurFactuur)
        Dim factuurList As New BindingList(Of EbCrediteurFactuur)

        Dim db As New ExtSqlCommand(My.Resources.SqlStatements.GetEbCrediteurFactuurByJournaalnr, False, context.ConnectionString)
        db.AddSqlParameter("@journaalnr", journaalnr)
        ' The flag is sent as the integer 1 or 0, not as a Boolean.
        db.AddSqlParameter("@definitief", CInt(IIf(definitief, 1, 0)))

        Dim dt = db.GetDataTable
        For Each dr As DataRow In dt.Rows
            factuurList.Add(New EbCrediteurFactuur(context, dr))
        Next
        Return factuurList
    End Function

    Public Shared Function Exists(context As EbContext, filiaalnr As Integer, crediteurnr As Integer, factuurnrLeverancier As String, nulfactuur As Boolean) As Boolean
        ' Checks for a row only, without building an invoice object.
        Return GetDatarowById(context, filiaalnr, crediteurnr, factuurnrLeverancier, nulfactuur) IsNot Nothing
    End Function

#End Region

#Region "PropertyChanged event"
    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' The name strings must exactly match the property names, because binding clients match on
    ''' them. BtwBedrag, BedragBetalingskorting and BetalingskortingPercentage are also raised from
    ''' other setters when those values are derived.
    ''' </summary>
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub
#End Region
End Class
End Namespace
