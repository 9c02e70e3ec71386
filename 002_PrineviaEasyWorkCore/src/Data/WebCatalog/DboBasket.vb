Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports Prinevia.QuickORM
Imports Prinevia.QuickORM.Legacy


Namespace Data.WebCatalog

    ''' <summary>
    ''' Active-record mapping of the Basket table, keyed by ID, where each row holds one item line
    ''' of a user's basket. The shared methods run named stored procedures through ExtSqlCommand,
    ''' and reads are mapped back into DboBasket objects by BriroZoContext.
    ''' </summary>
    <Serializable()> _
    <IxnotiaTableMapping("Basket")> _
    Public Class DboBasket
        Inherits IxnotiaActiveRecord(Of DboBasket)

        Public Sub New()

        End Sub

#Region "Class Properties"

        ''' <summary>
        ''' Backing field for the key column. GetBasketCount reports it to callers as BasketID.
        ''' </summary>
        Private m_iD As Integer
        <IxnotiaKeyMapping("ID")> Public Property ID() As Integer
            Get
                Return Me.m_iD
            End Get
            Set(ByVal value As Integer)
                Me.m_iD = value
            End Set
        End Property


        Private m_userid As Integer
        <IxnotiaFieldMapping("UserID", SqlDbType.Int)> Public Property UserID() As Integer
            Get
                Return Me.m_userid
            End Get
            Set(ByVal value As Integer)
                Me.m_userid = value
            End Set
        End Property


        Private m_InternalItemNumber As Integer
        ''' <summary>
        ''' Together with UserID, ItemGroup and ItemNumber, this forms the four values
        ''' StoreInBasket, DeleteFromBasket and GetBasketItem use to find a line.
        ''' </summary>
        <IxnotiaFieldMapping("InternalItemNumber", SqlDbType.Int)> Public Property InternalItemNumber() As Integer
            Get
                Return Me.m_InternalItemNumber
            End Get
            Set(ByVal value As Integer)
                Me.m_InternalItemNumber = value
            End Set
        End Property


        Private m_ItemGroup As Integer
        <IxnotiaFieldMapping("ItemGroup", SqlDbType.Int)> Public Property ItemGroup() As Integer
            Get
                Return Me.m_ItemGroup
            End Get
            Set(ByVal value As Integer)
                Me.m_ItemGroup = value
            End Set
        End Property


        Private m_ItemNumber As String
        <IxnotiaFieldMapping("ItemNumber", SqlDbType.NVarChar)> Public Property ItemNumber() As String
            Get
                Return Me.m_ItemNumber
            End Get
            Set(ByVal value As String)
                Me.m_ItemNumber = value
            End Set
        End Property


        Private m_ItemCount As Integer
        ''' <summary>
        ''' Quantity of the line. A count of exactly 0 passed to StoreInBasket removes the line
        ''' instead of storing it.
        ''' </summary>
        <IxnotiaFieldMapping("ItemCount", SqlDbType.Int)> Public Property ItemCount() As Integer
            Get
                Return Me.m_ItemCount
            End Get
            Set(ByVal value As Integer)
                Me.m_ItemCount = value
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


        Private m_DateAdded As Date
        <IxnotiaFieldMapping("DateAdded", SqlDbType.DateTime)> Public Property DateAdded() As Date
            Get
                Return Me.m_DateAdded
            End Get
            Set(ByVal value As Date)
                Me.m_DateAdded = value
            End Set
        End Property


        Private m_DateLastUpdated As Date
        <IxnotiaFieldMapping("DateLastUpdated", SqlDbType.DateTime)> Public Property DateLastUpdated() As Date
            Get
                Return Me.m_DateLastUpdated
            End Get
            Set(ByVal value As Date)
                Me.m_DateLastUpdated = value
            End Set
        End Property


#End Region

#Region "Class Methods"

        ''' <summary>
        ''' Adds or updates a basket line and returns the Integer found in the first column of the
        ''' first result row. The procedure decides what that value means.
        ''' </summary>
        Public Shared Function StoreInBasket(connectionString As String, userID As Integer, internalItemNumber As Integer, itemGroup As Integer, itemNumber As String, itemDescription As String, itemCount As Integer) As Integer

            ' Only exactly 0 is redirected. Here the line is deleted by its four identifiers and 0
            ' is returned. Negative counts still go to the StoreInBasket procedure.
            If itemCount = 0 Then
                Return DboBasket.DeleteFromBasket(connectionString, userID, internalItemNumber, itemGroup, itemNumber)
            End If

            Dim sc As New ExtSqlCommand("StoreInBasket", True) With {
                .ConnectionString = connectionString
                }
            sc.AddSqlParameter("@UserId", userID)
            sc.AddSqlParameter("@internalitemnumber", internalItemNumber)
            sc.AddSqlParameter("@itemGroup", itemGroup)
            sc.AddSqlParameter("@itemNumber", itemNumber)
            sc.AddSqlParameter("@itemDescription", itemDescription)
            sc.AddSqlParameter("@itemCount", itemCount)
            ' CInt converts the first column of the first row the procedure returns, so the
            ' procedure must return at least one row with a convertible value there.
            Return CInt(sc.GetFirstDataRow()(0))

        End Function

        ''' <summary>
        ''' Removes the line matching user, internal item number, group and item number. The result
        ''' is always 0, whatever the procedure affected.
        ''' </summary>
        Public Shared Function DeleteFromBasket(connectionString As String, userID As Integer, internalItemNumber As Integer, itemGroup As Integer, itemNumber As String) As Integer

            Dim sc As New ExtSqlCommand("DeleteFromBasket", True) With {
                .ConnectionString = connectionString
            }
            sc.AddSqlParameter("@UserId", userID)
            sc.AddSqlParameter("@internalitemnumber", internalItemNumber)
            sc.AddSqlParameter("@itemGroup", itemGroup)
            sc.AddSqlParameter("@itemNumber", itemNumber)
            sc.ExecuteNonQuery()
            Return 0

        End Function


        ''' <summary>
        ''' Removes a single line by its ID. Like DeleteFromBasket, it always returns 0.
        ''' </summary>
        Public Shared Function DeleteFromBasketById(connectionString As String, basketID As Integer) As Integer

            Dim sc As New ExtSqlCommand("DeleteFromBasketById", True) With {
                .ConnectionString = connectionString
            }
            sc.AddSqlParameter("@id", basketID)
            sc.ExecuteNonQuery()
            Return 0

        End Function

        ''' <summary>
        ''' The result rows are mapped into DboBasket objects. With no match it returns Nothing;
        ''' with several, it returns the first one in the order the procedure delivers them.
        ''' </summary>
        Public Shared Function GetBasketItem(connectionString As String, userID As Integer, internalItemNumber As Integer, itemGroup As Integer, itemNumber As String) As DboBasket

            Dim sc As New ExtSqlCommand("GetBasketItem", True)
            sc.ConnectionString = connectionString
            sc.AddSqlParameter("@UserId", userID)
            sc.AddSqlParameter("@internalitemnumber", internalItemNumber)
            sc.AddSqlParameter("@itemGroup", itemGroup)
            sc.AddSqlParameter("@itemNumber", itemNumber)

            Dim au() As DboBasket = New BriroZoContext(connectionString).GetFromExtSqlCommand(Of DboBasket)(sc)
            Dim cnt As Integer = au.Count
            If cnt = 0 Then Return Nothing
            Return au(0)

        End Function

        ''' <summary>
        ''' Returns the procedure's rows unmapped, as a DataTable, for binding or display.
        ''' </summary>
        Public Shared Function GetBasketForUser(connectionString As String, userID As Integer) As DataTable

            Dim sc As New ExtSqlCommand("GetBasketForUser", True) With {
                .ConnectionString = connectionString
                }
            sc.AddSqlParameter("@UserId", userID)

            Return sc.GetDataTable

        End Function

        ''' <summary>
        ''' A database NULL in the first column, such as an aggregate over an empty basket, is
        ''' turned into 0. Any other value is converted with CDbl, so fractional totals survive. The
        ''' call expects the procedure to return a row; dr is used without a Nothing check.
        ''' </summary>
        Public Shared Function GetBasketItemCountForUser(connectionString As String, userID As Integer) As Double

            Dim sc As New ExtSqlCommand("GetBasketItemCountForUser", True) With {
                .ConnectionString = connectionString
            }
            sc.AddSqlParameter("@UserId", userID)

            Dim itemCount As Double = 0
            Dim dr As DataRow = sc.GetFirstDataRow
            If Not dr.IsNull(0) Then
                itemCount = CDbl(dr(0))
            End If

            Return itemCount

        End Function


        ''' <summary>
        ''' Shortcut that reads the three identifying values from columns named InternArtikelnr,
        ''' Artikelgroep and Artikelnr.
        ''' </summary>
        Public Shared Sub AddBasketFieldsByInternalItemNumber(connectionString As String, userID As Integer, dt As DataTable)

            AddBasketFieldsByInternalItemNumberWithFieldNames(connectionString, userID, dt, "InternArtikelnr", "Artikelgroep", "Artikelnr")

        End Sub

        ''' <summary>
        ''' Enriches every row of dt with the user's basket id and count for that item. Each row
        ''' triggers its own GetBasketItem query, so a table of 50 rows costs 50 round trips.
        ''' DataTable.Columns.Add throws if BasketID or BasketCount already exists, so dt must not
        ''' have been enriched before. The three source columns must hold non-null values
        ''' convertible by CInt and CStr.
        ''' </summary>
        Public Shared Sub AddBasketFieldsByInternalItemNumberWithFieldNames(connectionString As String, userID As Integer, dt As DataTable, internalItemNumberField As String, itemGroupField As String, itemNumberField As String)

            dt.Columns.Add("BasketID", Type.GetType("System.Int32"))
            dt.Columns.Add("BasketCount", Type.GetType("System.Int32"))
            For Each dr As DataRow In dt.Rows
                ' The Dim with initializers sits inside the loop, so both values reset to 0 for
                ' every row. Items not in the basket therefore get 0 and 0 rather than the
                ' previous row's values.
                Dim basketID As Integer = 0, basketCount As Integer = 0
                GetBasketCount(connectionString, userID, CInt(dr(internalItemNumberField)), CInt(dr(itemGroupField)), CStr(dr(itemNumberField)), basketID, basketCount)
                dr("BasketID") = basketID
                dr("BasketCount") = basketCount
            Next

        End Sub

        ''' <summary>
        ''' Fills basketID and basketCount by reference from the matching line. When no line exists
        ''' it leaves them untouched, so the caller's starting values, 0 in the loop above, remain.
        ''' </summary>
        Private Shared Sub GetBasketCount(connectionString As String, userID As Integer, internalItemNumber As Integer, itemGroup As Integer, itemNumber As String, ByRef basketID As Integer, ByRef basketCount As Integer)

            Dim oBI As DboBasket = DboBasket.GetBasketItem(connectionString, userID, internalItemNumber, itemGroup, itemNumber)
            If oBI Is Nothing Then
                Exit Sub
            End If

            basketID = oBI.ID
            basketCount = oBI.ItemCount

        End Sub

#End Region

    End Class

End Namespace
