' Completed-event delegates and result classes of the Cloud proxy's asynchronous calls.
Namespace wrAlviTec

    ''' <summary>
    ''' Values follow declaration order: Contains 0, StartsWith 1, Exact 2. Inserting or reordering
    ''' members changes the numbers stored or sent for each.
    ''' </summary>
    Public Enum SearchType
        Contains
        StartsWith
        Exact
    End Enum

    ''' <summary>
    ''' Base of the typed completion results. The proxy hands over the raw results array together
    ''' with the error, cancel flag and user state, and Result unpacks the first element as T. Each
    ''' derived class below fixes T to the type one operation returns.
    ''' </summary>
    Public Class CloudCompletedEventArgs(Of T)
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        ''' <summary>
        ''' Raw values returned by the call, stored as the reference passed in; only element 0 is
        ''' ever read.
        ''' </summary>
        Private ReadOnly results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can create completion arguments; exception and
        ''' cancelled go to the base, which Result consults before unpacking.
        ''' </summary>
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error after a
        ''' failure, or InvalidOperationException after cancellation, so handlers should test Error
        ''' and Cancelled first. On success element 0 is cast to T on every read, with nothing
        ''' cached; an empty array throws IndexOutOfRangeException here.
        ''' </summary>
        Public ReadOnly Property Result As T
            Get
                RaiseExceptionIfNecessary()
                Return CType(results(0), T)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Each delegate below is the handler signature for one asynchronous operation's completion
    ''' event, and its argument type decides what the handler can read.
    ''' </summary>
    Public Delegate Sub GetTendersWithStatusWithPagingCompletedEventHandler(sender As Object, e As GetTendersWithStatusWithPagingCompletedEventArgs)
    Public Delegate Sub GetTenderCompletedEventHandler(sender As Object, e As GetTenderCompletedEventArgs)
    Public Delegate Sub DeleteTenderCompletedEventHandler(sender As Object, e As DeleteTenderCompletedEventArgs)
    ''' <summary>
    ''' Takes the plain AsyncCompletedEventArgs: there is no Result, so e.Error and e.Cancelled are
    ''' the whole outcome of the update.
    ''' </summary>
    Public Delegate Sub UpdateTenderCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    ''' <summary>
    ''' Handlers read e.Result as the Integer count, but only after confirming that e.Error is
    ''' Nothing and e.Cancelled is False.
    ''' </summary>
    Public Delegate Sub GetTenderPartsCountCompletedEventHandler(sender As Object, e As GetTenderPartsCountCompletedEventArgs)
    Public Delegate Sub GetTenderPartsCompletedEventHandler(sender As Object, e As GetTenderPartsCompletedEventArgs)
    Public Delegate Sub GetTenderPartItemCompletedEventHandler(sender As Object, e As GetTenderPartItemCompletedEventArgs)
    Public Delegate Sub CreateTenderPartCompletedEventHandler(sender As Object, e As CreateTenderPartCompletedEventArgs)
    ''' <summary>
    ''' Deletes and updates of tender parts report no value, so a handler checks e.Error to learn
    ''' whether the server call failed.
    ''' </summary>
    Public Delegate Sub DeleteTenderPartCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub DeleteTenderPartCollectionCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UpdateTenderPartCollectionCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UpdateTenderPartCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    ''' <summary>
    ''' The labour delegates follow the same pattern as the part ones above: count, list, single
    ''' item and create carry typed results.
    ''' </summary>
    Public Delegate Sub GetTenderLabourCountCompletedEventHandler(sender As Object, e As GetTenderLabourCountCompletedEventArgs)
    Public Delegate Sub GetTenderLabourCompletedEventHandler(sender As Object, e As GetTenderLabourCompletedEventArgs)
    Public Delegate Sub GetTenderLabourItemCompletedEventHandler(sender As Object, e As GetTenderLabourItemCompletedEventArgs)
    Public Delegate Sub CreateTenderLabourCompletedEventHandler(sender As Object, e As CreateTenderLabourCompletedEventArgs)
    ''' <summary>
    ''' Like the part deletes, this and the three delegates after it report only success, failure or
    ''' cancellation.
    ''' </summary>
    Public Delegate Sub DeleteTenderLabourCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub DeleteTenderLabourCollectionCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UpdateTenderLabourCollectionCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UpdateTenderLabourCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    ''' <summary>
    ''' Work-order creation returns an Integer through its typed arguments, and the timestamped
    ''' variant below does the same.
    ''' </summary>
    Public Delegate Sub CreateWorkOrderCompletedEventHandler(sender As Object, e As CreateWorkOrderCompletedEventArgs)
    Public Delegate Sub CreateWorkOrderWithTimestampCompletedEventHandler(sender As Object, e As CreateWorkOrderWithTimestampCompletedEventArgs)
    ''' <summary>
    ''' The Has delegates in this block carry a Boolean result.
    ''' </summary>
    Public Delegate Sub HasWorkOrdersCompletedEventHandler(sender As Object, e As HasWorkOrdersCompletedEventArgs)
    Public Delegate Sub GetWorkOrdersCompletedEventHandler(sender As Object, e As GetWorkOrdersCompletedEventArgs)
    Public Delegate Sub GetWorkOrdersWithStatusCompletedEventHandler(sender As Object, e As GetWorkOrdersWithStatusCompletedEventArgs)
    Public Delegate Sub HasWorkOrdersWithSearchTypeCompletedEventHandler(sender As Object, e As HasWorkOrdersWithSearchTypeCompletedEventArgs)
    Public Delegate Sub HasTendersWithSearchTypeCompletedEventHandler(sender As Object, e As HasTendersWithSearchTypeCompletedEventArgs)
    Public Delegate Sub GetWorkOrdersWithSearchTypeCompletedEventHandler(sender As Object, e As GetWorkOrdersWithSearchTypeCompletedEventArgs)
    Public Delegate Sub GetTendersWithSearchTypeCompletedEventHandler(sender As Object, e As GetTendersWithSearchTypeCompletedEventArgs)
    Public Delegate Sub GetWorkOrdersWithStatusWithSearchTypeCompletedEventHandler(sender As Object, e As GetWorkOrdersWithStatusWithSearchTypeCompletedEventArgs)
    Public Delegate Sub GetWorkOrdersWithSearchTypeChassisStatuscodeCompletedEventHandler(sender As Object, e As GetWorkOrdersWithSearchTypeChassisStatuscodeCompletedEventArgs)
    Public Delegate Sub GetWorkOrdersWithSearchTypeLicenceStatuscodeCompletedEventHandler(sender As Object, e As GetWorkOrdersWithSearchTypeLicenceStatuscodeCompletedEventArgs)
    Public Delegate Sub GetTendersWithStatusWithSearchTypeCompletedEventHandler(sender As Object, e As GetTendersWithStatusWithSearchTypeCompletedEventArgs)
    ''' <summary>
    ''' The WithPaging variants deliver a TenderCollection rather than a CollectionItem array.
    ''' </summary>
    Public Delegate Sub GetTendersWithStatusWithSearchTypeWithPagingCompletedEventHandler(sender As Object, e As GetTendersWithStatusWithSearchTypeWithPagingCompletedEventArgs)
    Public Delegate Sub GetTendersWithSearchTypeChassisStatuscodeCompletedEventHandler(sender As Object, e As GetTendersWithSearchTypeChassisStatuscodeCompletedEventArgs)
    Public Delegate Sub GetTendersWithSearchTypeChassisStatuscodeWithPagingCompletedEventHandler(sender As Object, e As GetTendersWithSearchTypeChassisStatuscodeWithPagingCompletedEventArgs)
    Public Delegate Sub GetTendersWithSearchTypeLicenceStatuscodeCompletedEventHandler(sender As Object, e As GetTendersWithSearchTypeLicenceStatuscodeCompletedEventArgs)
    Public Delegate Sub GetTendersWithSearchTypeLicenceStatuscodeWithPagingCompletedEventHandler(sender As Object, e As GetTendersWithSearchTypeLicenceStatuscodeWithPagingCompletedEventArgs)
    Public Delegate Sub GetWorkOrderCompletedEventHandler(sender As Object, e As GetWorkOrderCompletedEventArgs)
    Public Delegate Sub GetWorkOrdersForCustomerCompletedEventHandler(sender As Object, e As GetWorkOrdersForCustomerCompletedEventArgs)
    Public Delegate Sub GetWorkOrdersForCustomerWithStatusCompletedEventHandler(sender As Object, e As GetWorkOrdersForCustomerWithStatusCompletedEventArgs)
    ''' <summary>
    ''' UpdateWorkOrder has no typed result, whereas DeleteWorkOrder below reports a Boolean and
    ''' UpdateWorkOrderStatus an Integer.
    ''' </summary>
    Public Delegate Sub UpdateWorkOrderCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub DeleteWorkOrderCompletedEventHandler(sender As Object, e As DeleteWorkOrderCompletedEventArgs)
    Public Delegate Sub UpdateWorkOrderStatusCompletedEventHandler(sender As Object, e As UpdateWorkOrderStatusCompletedEventArgs)
    Public Delegate Sub GetWorkOrderStatusCompletedEventHandler(sender As Object, e As GetWorkOrderStatusCompletedEventArgs)
    Public Delegate Sub GetWorkOrderHourDetailCompletedEventHandler(sender As Object, e As GetWorkOrderHourDetailCompletedEventArgs)
    Public Delegate Sub GetWorkOrderPartsCountCompletedEventHandler(sender As Object, e As GetWorkOrderPartsCountCompletedEventArgs)
    Public Delegate Sub GetWorkOrderPartsCompletedEventHandler(sender As Object, e As GetWorkOrderPartsCompletedEventArgs)
    Public Delegate Sub GetWorkOrderPartItemCompletedEventHandler(sender As Object, e As GetWorkOrderPartItemCompletedEventArgs)
    Public Delegate Sub CreateWorkOrderPartCompletedEventHandler(sender As Object, e As CreateWorkOrderPartCompletedEventArgs)
    ''' <summary>
    ''' Work-order part deletes and updates, single or collection, report only the completion state.
    ''' </summary>
    Public Delegate Sub DeleteWorkOrderPartCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub DeleteWorkOrderPartCollectionCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UpdateWorkOrderPartCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UpdateWorkOrderPartCollectionCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub GetWorkOrderLabourCountCompletedEventHandler(sender As Object, e As GetWorkOrderLabourCountCompletedEventArgs)
    Public Delegate Sub GetWorkOrderLabourCompletedEventHandler(sender As Object, e As GetWorkOrderLabourCompletedEventArgs)
    Public Delegate Sub GetWorkOrderLabourItemCompletedEventHandler(sender As Object, e As GetWorkOrderLabourItemCompletedEventArgs)
    Public Delegate Sub CreateWorkOrderLabourCompletedEventHandler(sender As Object, e As CreateWorkOrderLabourCompletedEventArgs)
    ''' <summary>
    ''' As with parts, the labour deletes and updates here expose no Result; e.Error and e.Cancelled
    ''' are what a handler has to inspect.
    ''' </summary>
    Public Delegate Sub DeleteWorkOrderLabourCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub DeleteWorkOrderLabourCollectionCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UpdateWorkOrderLabourCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub UpdateWorkOrderLabourCollectionCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    ''' <summary>
    ''' The conversion reports an Integer through ConvertTenderToWorkOrderCompletedEventArgs.
    ''' </summary>
    Public Delegate Sub ConvertTenderToWorkOrderCompletedEventHandler(sender As Object, e As ConvertTenderToWorkOrderCompletedEventArgs)
    Public Delegate Sub GetCustomersCompletedEventHandler(sender As Object, e As GetCustomersCompletedEventArgs)
    ''' <summary>
    ''' Customer edits and deletes carry no result, while adding a customer returns an Integer.
    ''' </summary>
    Public Delegate Sub EditCustomerCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub FindCustomersCompletedEventHandler(sender As Object, e As FindCustomersCompletedEventArgs)
    Public Delegate Sub AddCustomerCompletedEventHandler(sender As Object, e As AddCustomerCompletedEventArgs)
    Public Delegate Sub DeleteCustomerCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub GetCustomerFromTenderCompletedEventHandler(sender As Object, e As GetCustomerFromTenderCompletedEventArgs)
    Public Delegate Sub GetCustomerFromWorkOrderCompletedEventHandler(sender As Object, e As GetCustomerFromWorkOrderCompletedEventArgs)
    Public Delegate Sub AddCustomerToTenderCompletedEventHandler(sender As Object, e As AddCustomerToTenderCompletedEventArgs)
    ''' <summary>
    ''' The ById variants of adding a customer return nothing, unlike AddCustomerToTender and
    ''' AddCustomerToWorkOrder, which return an Integer.
    ''' </summary>
    Public Delegate Sub AddCustomerToTenderByIdCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    Public Delegate Sub AddCustomerToWorkOrderCompletedEventHandler(sender As Object, e As AddCustomerToWorkOrderCompletedEventArgs)
    Public Delegate Sub AddCustomerToWorkOrderByIdCompletedEventHandler(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    ''' <summary>
    ''' Lookup lists such as countries, company types, companies and status codes arrive as arrays,
    ''' while the single lookups return one object.
    ''' </summary>
    Public Delegate Sub GetCountriesCompletedEventHandler(sender As Object, e As GetCountriesCompletedEventArgs)
    Public Delegate Sub GetCompanyTypesCompletedEventHandler(sender As Object, e As GetCompanyTypesCompletedEventArgs)
    Public Delegate Sub GetCompaniesCompletedEventHandler(sender As Object, e As GetCompaniesCompletedEventArgs)
    Public Delegate Sub GetCompanyCompletedEventHandler(sender As Object, e As GetCompanyCompletedEventArgs)
    Public Delegate Sub GetStatusCodesCompletedEventHandler(sender As Object, e As GetStatusCodesCompletedEventArgs)
    Public Delegate Sub GetStatusCodeCompletedEventHandler(sender As Object, e As GetStatusCodeCompletedEventArgs)
    Public Delegate Sub GetStatusCodesTranslatedCompletedEventHandler(sender As Object, e As GetStatusCodesTranslatedCompletedEventArgs)
    Public Delegate Sub GetStatusCodeTranslatedCompletedEventHandler(sender As Object, e As GetStatusCodeTranslatedCompletedEventArgs)
    Public Delegate Sub GetStatusCodeTypesCompletedEventHandler(sender As Object, e As GetStatusCodeTypesCompletedEventArgs)
    Public Delegate Sub GetStatusCodeTypeCompletedEventHandler(sender As Object, e As GetStatusCodeTypeCompletedEventArgs)
    Public Delegate Sub CreateTenderCompletedEventHandler(sender As Object, e As CreateTenderCompletedEventArgs)
    Public Delegate Sub GetTendersCompletedEventHandler(sender As Object, e As GetTendersCompletedEventArgs)
    Public Delegate Sub GetTendersForCustomerCompletedEventHandler(sender As Object, e As GetTendersForCustomerCompletedEventArgs)
    Public Delegate Sub GetTendersForCustomerWithStatusCompletedEventHandler(sender As Object, e As GetTendersForCustomerWithStatusCompletedEventArgs)
    Public Delegate Sub GetTendersWithStatusCompletedEventHandler(sender As Object, e As GetTendersWithStatusCompletedEventArgs)

    ''' <summary>
    ''' Result is the Integer count in element 0. A failed call throws from Result rather than
    ''' yielding a count of zero.
    ''' </summary>
    Public Class GetTenderPartsCountCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        ''' <summary>
        ''' The constructor only forwards to the base; the derived classes hold no state of their
        ''' own.
        ''' </summary>
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Result casts element 0 to a TenderPart array; whatever the proxy stored there must be of
    ''' that array type or the cast throws InvalidCastException.
    ''' </summary>
    Public Class GetTenderPartsCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of TenderPart())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Result gives a single TenderPart. Because it is a reference type, Nothing in element 0
    ''' reaches the handler as Nothing rather than as an exception.
    ''' </summary>
    Public Class GetTenderPartItemCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of TenderPart)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' The Integer for the created tender part sits in element 0; reading Result after cancellation
    ''' throws InvalidOperationException instead.
    ''' </summary>
    Public Class CreateTenderPartCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Same shape as the tender part count: an Integer from element 0, guarded by the base error
    ''' check.
    ''' </summary>
    Public Class GetTenderLabourCountCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Result is an array of TenderLabour cast from element 0; a mismatched stored type raises
    ''' InvalidCastException on read.
    ''' </summary>
    Public Class GetTenderLabourCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of TenderLabour())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' One TenderLabour comes back as Result, and as with the other reference results, Nothing in
    ''' element 0 passes through unchanged.
    ''' </summary>
    Public Class GetTenderLabourItemCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of TenderLabour)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Creating tender labour reports an Integer; read it only when e.Error is Nothing and
    ''' e.Cancelled is False.
    ''' </summary>
    Public Class CreateTenderLabourCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Result is the Integer returned for the new work order, recast from element 0 on every read
    ''' because nothing is cached.
    ''' </summary>
    Public Class CreateWorkOrderCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Same result as the plain create, an Integer in element 0; the separate class gives this
    ''' event its own handler signature.
    ''' </summary>
    Public Class CreateWorkOrderWithTimestampCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Result is the Boolean answer held in element 0, available only when the call neither failed
    ''' nor was cancelled.
    ''' </summary>
    Public Class HasWorkOrdersCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Boolean)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Result is a CollectionItem array rather than full WorkOrder objects; the ForCustomer results
    ''' further down return WorkOrder arrays instead.
    ''' </summary>
    Public Class GetWorkOrdersCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of CollectionItem())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Status-filtered list whose Result has the same CollectionItem array type as the unfiltered
    ''' list above.
    ''' </summary>
    Public Class GetWorkOrdersWithStatusCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of CollectionItem())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Boolean result of the search-type existence check, read through the same guarded cast from
    ''' element 0.
    ''' </summary>
    Public Class HasWorkOrdersWithSearchTypeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Boolean)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Tender counterpart of the check above; Result is a Boolean unpacked from element 0.
    ''' </summary>
    Public Class HasTendersWithSearchTypeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Boolean)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Work-order search results arrive as a CollectionItem array in element 0.
    ''' </summary>
    Public Class GetWorkOrdersWithSearchTypeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of CollectionItem())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Tender search results use the same CollectionItem array type as the work-order searches.
    ''' </summary>
    Public Class GetTendersWithSearchTypeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of CollectionItem())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Combines status and search type; Result is still a CollectionItem array from element 0.
    ''' </summary>
    Public Class GetWorkOrdersWithStatusWithSearchTypeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of CollectionItem())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' For the chassis and status code search, the Result cast targets a CollectionItem array.
    ''' </summary>
    Public Class GetWorkOrdersWithSearchTypeChassisStatuscodeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of CollectionItem())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' The licence and status code search is shaped exactly like the chassis variant above.
    ''' </summary>
    Public Class GetWorkOrdersWithSearchTypeLicenceStatuscodeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of CollectionItem())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Tender search by status and search type; Result is a CollectionItem array.
    ''' </summary>
    Public Class GetTendersWithStatusWithSearchTypeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of CollectionItem())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Paged form of the search above. Result is one TenderCollection object, not an array, so
    ''' handler code written for the unpaged array type does not compile against it.
    ''' </summary>
    Public Class GetTendersWithStatusWithSearchTypeWithPagingCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of TenderCollection)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Unpaged chassis and status tender search; Result is a CollectionItem array cast from element
    ''' 0.
    ''' </summary>
    Public Class GetTendersWithSearchTypeChassisStatuscodeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of CollectionItem())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Paged chassis search; Result is a TenderCollection cast from element 0.
    ''' </summary>
    Public Class GetTendersWithSearchTypeChassisStatuscodeWithPagingCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of TenderCollection)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Unpaged licence and status tender search, returning a CollectionItem array.
    ''' </summary>
    Public Class GetTendersWithSearchTypeLicenceStatuscodeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of CollectionItem())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Paged licence search, returning a TenderCollection like the other paged tender results.
    ''' </summary>
    Public Class GetTendersWithSearchTypeLicenceStatuscodeWithPagingCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of TenderCollection)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Result is one WorkOrder, and Nothing in element 0 is returned as Nothing.
    ''' </summary>
    Public Class GetWorkOrderCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of WorkOrder)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' The per-customer lookup returns full WorkOrder objects in an array, unlike the
    ''' CollectionItem arrays of the search results.
    ''' </summary>
    Public Class GetWorkOrdersForCustomerCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of WorkOrder())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Per-customer lookup filtered by status, with the same WorkOrder array result.
    ''' </summary>
    Public Class GetWorkOrdersForCustomerWithStatusCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of WorkOrder())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Deleting a work order reports a Boolean, whereas the part and labour deletes in this file
    ''' expose no Result.
    ''' </summary>
    Public Class DeleteWorkOrderCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Boolean)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' The status update returns an Integer in element 0, read through the base error check.
    ''' </summary>
    Public Class UpdateWorkOrderStatusCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Result is an Integer from element 0; a cancelled call throws instead of returning it.
    ''' </summary>
    Public Class GetWorkOrderStatusCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Hour detail also arrives as an Integer cast from element 0.
    ''' </summary>
    Public Class GetWorkOrderHourDetailCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Work-order part count, an Integer in element 0.
    ''' </summary>
    Public Class GetWorkOrderPartsCountCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Work-order parts arrive as a WorkOrderPart array cast from element 0.
    ''' </summary>
    Public Class GetWorkOrderPartsCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of WorkOrderPart())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' A single work-order part; being a reference result, Nothing passes through.
    ''' </summary>
    Public Class GetWorkOrderPartItemCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of WorkOrderPart)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Creating a work-order part reports an Integer, read only after the error check passes.
    ''' </summary>
    Public Class CreateWorkOrderPartCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Work-order labour count, an Integer from element 0.
    ''' </summary>
    Public Class GetWorkOrderLabourCountCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' The work-order labour list arrives as a WorkOrderLabour array.
    ''' </summary>
    Public Class GetWorkOrderLabourCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of WorkOrderLabour())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' A single WorkOrderLabour is cast from element 0.
    ''' </summary>
    Public Class GetWorkOrderLabourItemCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of WorkOrderLabour)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Creating work-order labour reports an Integer.
    ''' </summary>
    Public Class CreateWorkOrderLabourCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Tender-to-work-order conversion reports an Integer in element 0.
    ''' </summary>
    Public Class ConvertTenderToWorkOrderCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Result is a Customer array cast from element 0.
    ''' </summary>
    Public Class GetCustomersCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Customer())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Customer search shares the Customer array result type with the full list above.
    ''' </summary>
    Public Class FindCustomersCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Customer())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Adding a customer reports an Integer, available only on success.
    ''' </summary>
    Public Class AddCustomerCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' The customer linked to a tender arrives as one Customer object.
    ''' </summary>
    Public Class GetCustomerFromTenderCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Customer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Customer linked to a work order, with the same Customer result type as the tender lookup.
    ''' </summary>
    Public Class GetCustomerFromWorkOrderCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Customer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Adding a customer to a tender reports an Integer, unlike the ById variant, which has no
    ''' typed result.
    ''' </summary>
    Public Class AddCustomerToTenderCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Work-order counterpart of the tender link above, also returning an Integer.
    ''' </summary>
    Public Class AddCustomerToWorkOrderCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Integer)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Country lookup list, cast from element 0 to a Country array.
    ''' </summary>
    Public Class GetCountriesCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Country())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Company types arrive as a CompanyType array.
    ''' </summary>
    Public Class GetCompanyTypesCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of CompanyType())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Companies arrive as a Company array.
    ''' </summary>
    Public Class GetCompaniesCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Company())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' A single Company is cast from element 0.
    ''' </summary>
    Public Class GetCompanyCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of Company)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Status codes arrive as a StatusCode array.
    ''' </summary>
    Public Class GetStatusCodesCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of StatusCode())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' A single StatusCode is cast from element 0.
    ''' </summary>
    Public Class GetStatusCodeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of StatusCode)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Translated status codes share the StatusCode array type with the untranslated list.
    ''' </summary>
    Public Class GetStatusCodesTranslatedCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of StatusCode())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' A single translated StatusCode, with the same result type as the untranslated lookup.
    ''' </summary>
    Public Class GetStatusCodeTranslatedCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of StatusCode)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' Status code types arrive as a StatusCodeType array.
    ''' </summary>
    Public Class GetStatusCodeTypesCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of StatusCodeType())
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

    ''' <summary>
    ''' A single StatusCodeType, the last of the typed completion arguments.
    ''' </summary>
    Public Class GetStatusCodeTypeCompletedEventArgs
        Inherits CloudCompletedEventArgs(Of StatusCodeType)
        Friend Sub New(results() As Object, exception As Exception, cancelled As Boolean, userState As Object)
            MyBase.New(results, exception, cancelled, userState)
        End Sub
    End Class

End Namespace
