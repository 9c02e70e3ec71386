Option Strict On
Option Explicit On

Namespace wsWebShopInterface

    ''' <summary>
    ''' Has no members, so an instance serialises as an empty element in the namespace set by its
    ''' XmlType attribute.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prinevia.com/")>
    Public Class WebshopOrder
    End Class

    ''' <summary>
    ''' Result of a finished async call; reading Result rethrows the call's error.
    ''' </summary>
    Public MustInherit Class WebShopInterfaceCompletedEventArgs(Of T)
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The values returned by the completed call; only the first element is ever read.
        ''' </summary>
        Private ReadOnly results() As Object

        ''' <summary>
        ''' Error, cancel flag and user state go to AsyncCompletedEventArgs; the array itself is
        ''' kept, not copied.
        ''' </summary>
        Protected Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Each derived class fixes T to its call's return type, so a handler gets a typed value
        ''' with no cast of its own.
        ''' </summary>
        Public ReadOnly Property Result() As T
            Get
                ' Throws when the call was cancelled or failed, with a failure wrapped as inner
                ' exception of a TargetInvocationException, so no missing result is ever cast.
                Me.RaiseExceptionIfNecessary()
                ' The results array needs at least one element; a Nothing first element becomes
                ' T's default, so 0 or False for a value type.
                Return CType(Me.results(0), T)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for the CheckCredentials completion; each delegate below pairs with the args class
    ''' after it in the same way.
    ''' </summary>
    Public Delegate Sub CheckCredentialsCompletedEventHandler(ByVal sender As Object, ByVal e As CheckCredentialsCompletedEventArgs)

    ''' <summary>
    ''' Result is the Boolean answer of the credentials check.
    ''' </summary>
    Public Class CheckCredentialsCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of Boolean)
        ''' <summary>
        ''' Friend, as in every args class here: only this assembly builds these args, passing the
        ''' raw results array on unchanged.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetCustomerInfo completion.
    ''' </summary>
    Public Delegate Sub GetCustomerInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomerInfoCompletedEventArgs)

    ''' <summary>
    ''' Result is the DataSet the call returned.
    ''' </summary>
    Public Class GetCustomerInfoCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of System.Data.DataSet)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetItemListUncompressed completion.
    ''' </summary>
    Public Delegate Sub GetItemListUncompressedCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemListUncompressedCompletedEventArgs)

    ''' <summary>
    ''' Result is a DataSet, as for every Uncompressed call here except the cross list.
    ''' </summary>
    Public Class GetItemListUncompressedCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of System.Data.DataSet)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetItemListWithStockUncompressed completion.
    ''' </summary>
    Public Delegate Sub GetItemListWithStockUncompressedCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemListWithStockUncompressedCompletedEventArgs)

    ''' <summary>
    ''' Result is a DataSet with the returned item list.
    ''' </summary>
    Public Class GetItemListWithStockUncompressedCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of System.Data.DataSet)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetStockUncompressed completion.
    ''' </summary>
    Public Delegate Sub GetStockUncompressedCompletedEventHandler(ByVal sender As Object, ByVal e As GetStockUncompressedCompletedEventArgs)

    ''' <summary>
    ''' Result is a DataSet with the returned stock.
    ''' </summary>
    Public Class GetStockUncompressedCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of System.Data.DataSet)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetItemInfoComplete completion.
    ''' </summary>
    Public Delegate Sub GetItemInfoCompleteCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemInfoCompleteCompletedEventArgs)

    ''' <summary>
    ''' Result is a DataSet, unlike the Compressed form of this call further down.
    ''' </summary>
    Public Class GetItemInfoCompleteCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of System.Data.DataSet)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetItemInfoCompleteEx completion.
    ''' </summary>
    Public Delegate Sub GetItemInfoCompleteExCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemInfoCompleteExCompletedEventArgs)

    ''' <summary>
    ''' Result is a DataSet, unlike the Compressed form of this call further down.
    ''' </summary>
    Public Class GetItemInfoCompleteExCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of System.Data.DataSet)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetItemList completion.
    ''' </summary>
    Public Delegate Sub GetItemListCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemListCompletedEventArgs)

    ''' <summary>
    ''' Result is a Byte array; these args pass the bytes on as returned and do not read them.
    ''' </summary>
    Public Class GetItemListCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of Byte())
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the SearchItem completion.
    ''' </summary>
    Public Delegate Sub SearchItemCompletedEventHandler(ByVal sender As Object, ByVal e As SearchItemCompletedEventArgs)

    ''' <summary>
    ''' Result is a Byte array, passed on as returned.
    ''' </summary>
    Public Class SearchItemCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of Byte())
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetItemListWithStock completion.
    ''' </summary>
    Public Delegate Sub GetItemListWithStockCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemListWithStockCompletedEventArgs)

    ''' <summary>
    ''' Result is a Byte array; the Uncompressed form of this call gives a DataSet.
    ''' </summary>
    Public Class GetItemListWithStockCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of Byte())
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetStock completion.
    ''' </summary>
    Public Delegate Sub GetStockCompletedEventHandler(ByVal sender As Object, ByVal e As GetStockCompletedEventArgs)

    ''' <summary>
    ''' Result is a Byte array; the Uncompressed form of this call gives a DataSet.
    ''' </summary>
    Public Class GetStockCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of Byte())
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetItemInfoCompleteCompressed completion.
    ''' </summary>
    Public Delegate Sub GetItemInfoCompleteCompressedCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemInfoCompleteCompressedCompletedEventArgs)

    ''' <summary>
    ''' Result is a Byte array, where GetItemInfoComplete gives a DataSet.
    ''' </summary>
    Public Class GetItemInfoCompleteCompressedCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of Byte())
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetItemInfoCompleteExCompressed completion.
    ''' </summary>
    Public Delegate Sub GetItemInfoCompleteExCompressedCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemInfoCompleteExCompressedCompletedEventArgs)

    ''' <summary>
    ''' Result is a Byte array, where GetItemInfoCompleteEx gives a DataSet.
    ''' </summary>
    Public Class GetItemInfoCompleteExCompressedCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of Byte())
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the GetItemCrossListUncompressed completion.
    ''' </summary>
    Public Delegate Sub GetItemCrossListUncompressedCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemCrossListUncompressedCompletedEventArgs)

    ''' <summary>
    ''' Result is a String, unlike the other Uncompressed calls, which give a DataSet.
    ''' </summary>
    Public Class GetItemCrossListUncompressedCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of String)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Handler for the PlaceOrder completion.
    ''' </summary>
    Public Delegate Sub PlaceOrderCompletedEventHandler(ByVal sender As Object, ByVal e As PlaceOrderCompletedEventArgs)

    ''' <summary>
    ''' Result is an Integer; a Nothing first element would read as 0.
    ''' </summary>
    Public Class PlaceOrderCompletedEventArgs
        Inherits WebShopInterfaceCompletedEventArgs(Of Integer)
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

End Namespace
