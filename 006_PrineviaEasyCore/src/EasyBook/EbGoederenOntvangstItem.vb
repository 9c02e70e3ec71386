' Represents one goods receipt with its three balances: total, definitive and non-definitive.
' Within this file, only the constructor taking a data row assigns them. TeBoekenBedrag is the one
' writable value. Each of the three remaining amounts is stored as its balance minus that amount,
' and the setter keeps them in step and raises notifications. The owning BindingList passes these
' on to EbGoederenOntvangst to recompute its totals.
Imports System.ComponentModel

Namespace EasyBook
Public Class EbGoederenOntvangstItem
    Inherits EbObject
    Implements INotifyPropertyChanged

    Private m_nummer As Integer
    Private m_saldo As Decimal
    Private m_saldoDefinitief As Decimal
    Private m_saldoNietDefinitief As Decimal
    ''' <summary>
    ''' Starts at zero, so the remaining amounts equal the balances until a value is set.
    ''' </summary>
    Private m_teBoekenBedrag As Decimal
    Private m_restantBedrag As Decimal
    Private m_restantBedragDefinitief As Decimal
    Private m_restantBedragNietDefinitief As Decimal
    Private m_leveranciernr As Integer
    Private m_leverancierNaam As String
    Private m_document As String
    Private m_documentDatum As Date

    Public ReadOnly Property Nummer As Integer
        Get
            Return m_nummer
        End Get
    End Property
    Public ReadOnly Property Saldo As Decimal
        Get
            Return m_saldo
        End Get
    End Property
    Public ReadOnly Property SaldoDefinitief As Decimal
        Get
            Return m_saldoDefinitief
        End Get
    End Property
    Public ReadOnly Property SaldoNietDefinitief As Decimal
        Get
            Return m_saldoNietDefinitief
        End Get
    End Property
    Public Property TeBoekenBedrag As Decimal
        Get
            Return m_teBoekenBedrag
        End Get
        Set(value As Decimal)
            ' Setting the same value does nothing and raises no events. Example: with Saldo 200,
            ' SaldoDefinitief 150 and SaldoNietDefinitief 50, setting 80 gives 120, 70 and -30.
            ' Results are not clamped, so they can go negative.
            If value <> m_teBoekenBedrag Then
                m_teBoekenBedrag = value
                NotifyPropertyChanged("TeBoekenBedrag")

                ' The stored remaining amounts are only kept current here and in the constructor,
                ' so any new way of changing the amount or a balance must recompute them too.
                m_restantBedrag = m_saldo - m_teBoekenBedrag
                NotifyPropertyChanged("RestantBedrag")

                m_restantBedragDefinitief = m_saldoDefinitief - m_teBoekenBedrag
                NotifyPropertyChanged("RestantBedragDefinitief")

                m_restantBedragNietDefinitief = m_saldoNietDefinitief - m_teBoekenBedrag
                NotifyPropertyChanged("RestantBedragNietDefinitief")
            End If
        End Set
    End Property
    Public ReadOnly Property RestantBedrag As Decimal
        Get
            Return m_restantBedrag
        End Get
    End Property
    Public ReadOnly Property RestantBedragDefinitief As Decimal
        Get
            Return m_restantBedragDefinitief
        End Get
    End Property
    Public ReadOnly Property RestantBedragNietDefinitief As Decimal
        Get
            Return m_restantBedragNietDefinitief
        End Get
    End Property
    Public ReadOnly Property Leveranciernr As Integer
        Get
            Return m_leveranciernr
        End Get
    End Property
    Public ReadOnly Property LeverancierNaam As String
        Get
            Return m_leverancierNaam
        End Get
    End Property
    Public ReadOnly Property Document As String
        Get
            Return m_document
        End Get
    End Property
    Public ReadOnly Property DocumentDatum As Date
        Get
            Return m_documentDatum
        End Get
    End Property

    ''' <summary>
    ''' Leaves all numbers at zero and the strings Nothing.
    ''' </summary>
    Public Sub New(context As EbContext)
        MyBase.New(context)
    End Sub

    Public Sub New(context As EbContext, dr As DataRow)
        MyBase.New(context)

        ' A Nothing row leaves every field at its default.
        If dr IsNot Nothing Then
            ' Values are converted implicitly into the typed fields, so each column must be
            ' present and must not be DBNull, or the conversion throws.
            m_nummer = dr("GoederenOntvangstNr")
            m_saldoDefinitief = dr("SaldoDefinitief")
            m_saldoNietDefinitief = dr("SaldoNietDefinitief")
            m_saldo = dr("Saldo")

            m_teBoekenBedrag = 0

            m_restantBedrag = m_saldo - m_teBoekenBedrag
            m_restantBedragDefinitief = m_saldoDefinitief - m_teBoekenBedrag
            m_restantBedragNietDefinitief = m_saldoNietDefinitief - m_teBoekenBedrag

            m_leveranciernr = dr("Leveranciernr")
            m_leverancierNaam = dr("LeverancierNaam")
            m_document = dr("Document")
            m_documentDatum = dr("DocumentDatum")
        End If
    End Sub

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub
End Class
End Namespace
