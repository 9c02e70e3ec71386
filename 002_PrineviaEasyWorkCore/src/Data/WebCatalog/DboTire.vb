Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports Prinevia.QuickORM
Imports Prinevia.QuickORM.Legacy


Namespace Data.WebCatalog

    ''' <summary>
    ''' Active-record mapping of the Tires table, holding tire items per EasyTradeKlantID. The only
    ''' operation here is a bulk delete through a stored procedure, which takes a date cutoff and
    ''' the customer id.
    ''' </summary>
    <Serializable()> _
    <IxnotiaTableMapping("Tires")> _
    Public Class DboTire
        Inherits IxnotiaActiveRecord(Of DboTire)

        Public Sub New()

        End Sub

#Region "Class Properties"


        Private m_EasyTradeKlantID As Integer
        ''' <summary>
        ''' First half of the composite key, scoping each tire row to one EasyTradeKlantID.
        ''' </summary>
        <IxnotiaKeyMapping("EasyTradeKlantID")> Public Property EasyTradeKlantID() As Integer
            Get
                Return Me.m_EasyTradeKlantID
            End Get
            Set(ByVal value As Integer)
                Me.m_EasyTradeKlantID = value
            End Set
        End Property


        Private m_internalItemNumber As Integer
        ''' <summary>
        ''' Second half of the composite key. The same InternalItemNumber may appear once per
        ''' EasyTradeKlantID.
        ''' </summary>
        <IxnotiaKeyMapping("InternalItemNumber")> Public Property InternalItemNumber() As Integer
            Get
                Return Me.m_internalItemNumber
            End Get
            Set(ByVal value As Integer)
                Me.m_internalItemNumber = value
            End Set
        End Property


        Private m_itemNumber As String
        ''' <summary>
        ''' Text item number, stored alongside the numeric InternalItemNumber key.
        ''' </summary>
        <IxnotiaFieldMapping("ItemNumber", SqlDbType.NVarChar)> Public Property ItemNumber() As String
            Get
                Return Me.m_itemNumber
            End Get
            Set(ByVal value As String)
                Me.m_itemNumber = value
            End Set
        End Property


        Private m_itemGroup As Integer
        <IxnotiaFieldMapping("ItemGroup", SqlDbType.Int)> Public Property ItemGroup() As Integer
            Get
                Return Me.m_itemGroup
            End Get
            Set(ByVal value As Integer)
                Me.m_itemGroup = value
            End Set
        End Property


        Private m_ItemDescription As String
        <IxnotiaFieldMapping("ItemDescription", SqlDbType.NVarChar)> Public Property ItemDescription() As String
            Get
                Return Me.m_ItemDescription
            End Get
            Set(ByVal value As String)
                Me.m_ItemDescription = value
            End Set
        End Property


        Private m_price As Double
        ''' <summary>
        ''' SQL Float maps to Double, so prices are binary floating-point values, not exact
        ''' decimals.
        ''' </summary>
        <IxnotiaFieldMapping("Price", SqlDbType.Float)> Public Property Price() As Double
            Get
                Return Me.m_price
            End Get
            Set(ByVal value As Double)
                Me.m_price = value
            End Set
        End Property


        Private m_category As String
        <IxnotiaFieldMapping("Category", SqlDbType.NVarChar)> Public Property Category() As String
            Get
                Return Me.m_category
            End Get
            Set(ByVal value As String)
                Me.m_category = value
            End Set
        End Property


        Private m_vendor As String
        <IxnotiaFieldMapping("Vendor", SqlDbType.NVarChar)> Public Property Vendor() As String
            Get
                Return Me.m_vendor
            End Get
            Set(ByVal value As String)
                Me.m_vendor = value
            End Set
        End Property


        Private m_width As Integer
        ''' <summary>
        ''' Width, Ratio and Diameter are stored as Int columns, so fractional sizes cannot be
        ''' represented in these fields.
        ''' </summary>
        <IxnotiaFieldMapping("Width", SqlDbType.Int)> Public Property Width() As Integer
            Get
                Return Me.m_width
            End Get
            Set(ByVal value As Integer)
                Me.m_width = value
            End Set
        End Property


        Private m_ratio As Integer
        <IxnotiaFieldMapping("Ratio", SqlDbType.Int)> Public Property Ratio() As Integer
            Get
                Return Me.m_ratio
            End Get
            Set(ByVal value As Integer)
                Me.m_ratio = value
            End Set
        End Property


        Private m_diameter As Integer
        <IxnotiaFieldMapping("Diameter", SqlDbType.Int)> Public Property Diameter() As Integer
            Get
                Return Me.m_diameter
            End Get
            Set(ByVal value As Integer)
                Me.m_diameter = value
            End Set
        End Property


        Private m_speed As String
        ''' <summary>
        ''' Speed is kept as NVarChar text rather than a number.
        ''' </summary>
        <IxnotiaFieldMapping("Speed", SqlDbType.NVarChar)> Public Property Speed() As String
            Get
                Return Me.m_speed
            End Get
            Set(ByVal value As String)
                Me.m_speed = value
            End Set
        End Property


        Private m_lastUpdated As Date
        ''' <summary>
        ''' Date of the row's last update. DeleteTiresUpdatedBefore receives a cutoff date to pass
        ''' to its procedure.
        ''' </summary>
        <IxnotiaFieldMapping("LastUpdated", SqlDbType.DateTime)> Public Property LastUpdated() As Date
            Get
                Return Me.m_lastUpdated
            End Get
            Set(ByVal value As Date)
                Me.m_lastUpdated = value
            End Set
        End Property


#End Region

#Region "Class Methods"


        Public Shared Sub DeleteTiresUpdatedBefore(connectionString As String, before As Date, EasyTradeKlantID As Integer)

            Dim sc As New ExtSqlCommand("DeleteTiresUpdatedBefore", True) With {
                .ConnectionString = connectionString
            }
            sc.AddSqlParameter("@before", before)
            sc.AddSqlParameter("@EasyTradeKlantID", EasyTradeKlantID)
            sc.ExecuteNonQuery()

        End Sub


#End Region

    End Class

End Namespace
