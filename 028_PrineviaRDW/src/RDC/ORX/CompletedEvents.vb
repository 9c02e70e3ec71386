Namespace RDC.ORX

    ''' <summary>
    ''' Completion plumbing for asynchronous calls. Each delegate here is an event-handler signature
    ''' whose second argument is the matching CompletedEventArgs class below. Each of those classes
    ''' wraps the object array handed over when a call finishes, along with the error, cancellation
    ''' flag and caller state kept by AsyncCompletedEventArgs. Reading Result first lets the base
    ''' class throw if the call failed or was cancelled, and only then casts element 0 of the array
    ''' to the response type. The classes share one shape and differ only in that response type.
    ''' Their constructors are Friend, so only code in this assembly builds them.
    ''' </summary>
    Public Delegate Sub aanvragenAutodemontageCompletedEventHandler(ByVal sender As Object, ByVal e As aanvragenAutodemontageCompletedEventArgs)
    Public Delegate Sub aanvragenDocumentTenaamstellingscodesCompletedEventHandler(ByVal sender As Object, ByVal e As aanvragenDocumentTenaamstellingscodesCompletedEventArgs)
    Public Delegate Sub aanvragenExportKentekenbewijsDienstverleningCompletedEventHandler(ByVal sender As Object, ByVal e As aanvragenExportKentekenbewijsDienstverleningCompletedEventArgs)
    Public Delegate Sub aanvragenExportKentekenbewijsHandelaarCompletedEventHandler(ByVal sender As Object, ByVal e As aanvragenExportKentekenbewijsHandelaarCompletedEventArgs)
    Public Delegate Sub intrekkenOpenstaandeVerkoopCompletedEventHandler(ByVal sender As Object, ByVal e As intrekkenOpenstaandeVerkoopCompletedEventArgs)
    Public Delegate Sub invoerenVerkoopCompletedEventHandler(ByVal sender As Object, ByVal e As invoerenVerkoopCompletedEventArgs)
    Public Delegate Sub opnemenInVoorraadCompletedEventHandler(ByVal sender As Object, ByVal e As opnemenInVoorraadCompletedEventArgs)
    Public Delegate Sub opvragenOpenstaandeDocumentnummersCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenOpenstaandeDocumentnummersCompletedEventArgs)
    Public Delegate Sub opvragenStatusVrwCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenStatusVrwCompletedEventArgs)
    Public Delegate Sub opvragenVoorraadbewijsCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenVoorraadbewijsCompletedEventArgs)
    Public Delegate Sub opvragenVrijwaringsbewijsCompletedEventHandler(ByVal sender As Object, ByVal e As opvragenVrijwaringsbewijsCompletedEventArgs)
    Public Delegate Sub raadplegenOpenstaandeInkopenCompletedEventHandler(ByVal sender As Object, ByVal e As raadplegenOpenstaandeInkopenCompletedEventArgs)
    Public Delegate Sub raadplegenOpenstaandeVerkopenCompletedEventHandler(ByVal sender As Object, ByVal e As raadplegenOpenstaandeVerkopenCompletedEventArgs)
    Public Delegate Sub raadplegenVoorraadStatusCompletedEventHandler(ByVal sender As Object, ByVal e As raadplegenVoorraadStatusCompletedEventArgs)

    ''' <summary>
    ''' Event data for a completed aanvragenAutodemontage call, whose Result is
    ''' aanvragenAutodemontageAntwoord. Every other class in this file repeats this pattern, so a
    ''' change to how results are read here has to be made in all of them.
    ''' </summary>
    Public Class aanvragenAutodemontageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        ''' <summary>
        ''' Holds the array given to the constructor as it is; only element 0 is ever read, so any
        ''' later elements are ignored.
        ''' </summary>
        Private results() As Object
        ''' <summary>
        ''' Passes exception, cancelled and userState to the base class, which exposes them as
        ''' Error, Cancelled and UserState. The results array is only indexed after
        ''' RaiseExceptionIfNecessary has passed, so a failed or cancelled completion does not need
        ''' a usable array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As aanvragenAutodemontageAntwoord
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled, so handlers should check Error
                ' and Cancelled before touching Result.
                Me.RaiseExceptionIfNecessary
                ' CType returns Nothing for a Nothing element and throws InvalidCastException if
                ' element 0 is another type; an empty array throws IndexOutOfRangeException here.
                Return CType(Me.results(0), aanvragenAutodemontageAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same wrapper for an aanvragenDocumentTenaamstellingscodes completion; Result yields
    ''' aanvragenDocumentTenaamstellingscodesAntwoord once the base-class failure check passes.
    ''' </summary>
    Public Class aanvragenDocumentTenaamstellingscodesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As aanvragenDocumentTenaamstellingscodesAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                ' With results = {antwoord} and no error this returns antwoord; with results =
                ' {Nothing} it returns Nothing instead of throwing.
                Return CType(Me.results(0), aanvragenDocumentTenaamstellingscodesAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Wrapper for the Dienstverlening variant of the export request. It and the Handelaar class
    ''' below are separate types, so a handler for one cannot receive the other's arguments.
    ''' </summary>
    Public Class aanvragenExportKentekenbewijsDienstverleningCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As aanvragenExportKentekenbewijsDienstverleningAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), aanvragenExportKentekenbewijsDienstverleningAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handelaar variant of the export completion; its Result is cast to
    ''' aanvragenExportKentekenbewijsHandelaarAntwoord, not to the Dienstverlening response.
    ''' </summary>
    Public Class aanvragenExportKentekenbewijsHandelaarCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As aanvragenExportKentekenbewijsHandelaarAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), aanvragenExportKentekenbewijsHandelaarAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for intrekkenOpenstaandeVerkoop. The inherited UserState returns the
    ''' userState given to the constructor, which a handler can use to tell concurrent completions
    ''' apart.
    ''' </summary>
    Public Class intrekkenOpenstaandeVerkoopCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As intrekkenOpenstaandeVerkoopAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), intrekkenOpenstaandeVerkoopAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for invoerenVerkoop, with Result cast to invoerenVerkoopAntwoord.
    ''' </summary>
    Public Class invoerenVerkoopCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As invoerenVerkoopAntwoord
            Get
                ' On a cancelled completion, reading Result throws even when results holds an
                ' object, because this check runs before the array is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), invoerenVerkoopAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for opnemenInVoorraad, returning opnemenInVoorraadAntwoord from element 0.
    ''' </summary>
    Public Class opnemenInVoorraadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As opnemenInVoorraadAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), opnemenInVoorraadAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for opvragenOpenstaandeDocumentnummers; its response type repeats the
    ''' operation name followed by Antwoord.
    ''' </summary>
    Public Class opvragenOpenstaandeDocumentnummersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As opvragenOpenstaandeDocumentnummersAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), opvragenOpenstaandeDocumentnummersAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Unlike the classes above, the response type here drops the operation prefix: Result is cast
    ''' to StatusVrwAntwoord.
    ''' </summary>
    Public Class opvragenStatusVrwCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As StatusVrwAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), StatusVrwAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result is typed DocumentAntwoord, the same type used by
    ''' opvragenVrijwaringsbewijsCompletedEventArgs, so code reading either completion can share its
    ''' response handling.
    ''' </summary>
    Public Class opvragenVoorraadbewijsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As DocumentAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), DocumentAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The second class returning DocumentAntwoord; only this class and its delegate tell a
    ''' Vrijwaringsbewijs completion apart from a Voorraadbewijs one.
    ''' </summary>
    Public Class opvragenVrijwaringsbewijsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As DocumentAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), DocumentAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for raadplegenOpenstaandeInkopen, with Result typed
    ''' raadplegenOpenstaandeInkopenAntwoord.
    ''' </summary>
    Public Class raadplegenOpenstaandeInkopenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As raadplegenOpenstaandeInkopenAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), raadplegenOpenstaandeInkopenAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for raadplegenOpenstaandeVerkopen; its Result type mirrors the Inkopen class
    ''' above.
    ''' </summary>
    Public Class raadplegenOpenstaandeVerkopenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As raadplegenOpenstaandeVerkopenAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), raadplegenOpenstaandeVerkopenAntwoord)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result is raadplegenVoorraadStatusAntwoord, the partial class in this namespace that derives
    ''' from OrxAntwoord and carries a Specified flag for doelSoortVoorraad.
    ''' </summary>
    Public Class raadplegenVoorraadStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As raadplegenVoorraadStatusAntwoord
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), raadplegenVoorraadStatusAntwoord)
            End Get
        End Property
    End Class

End Namespace
