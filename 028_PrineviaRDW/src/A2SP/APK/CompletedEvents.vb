Namespace A2SP.APK


    Public Class aanvraagRapportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        ''' <summary>
        ''' Friend, so only code in this assembly can build these arguments; the exception and
        ''' cancelled flag go to the base class, which Result checks before it touches the stored
        ''' values.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as handed over and is not read until Result is called, so its
            ' contents are only checked for type at that moment.
            Me.results = results
        End Sub
        ''' <summary>
        ''' Typed access to the first returned value; reading it for a failed or cancelled call
        ''' throws instead of returning a value.
        ''' </summary>
        Public ReadOnly Property Result() As Backend_Apk_Result_AanvraagRapport
            Get
                ' A non-null Error is rethrown wrapped in a TargetInvocationException, and a
                ' cancelled call raises InvalidOperationException, so the cast below runs only for
                ' a call that completed normally.
                Me.RaiseExceptionIfNecessary
                ' Only element 0 is read. A first element of another type throws
                ' InvalidCastException, a Nothing element gives Nothing, and a Nothing or empty
                ' array throws NullReferenceException or IndexOutOfRangeException.
                Return CType(Me.results(0), Backend_Apk_Result_AanvraagRapport)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same shape as the report arguments above, typed for the result of counting history entries;
    ''' callers check Error or Cancelled first if they want to avoid the exception Result can throw.
    ''' </summary>
    Public Class berekenAantalHistorieEntriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_BerekenAantalHistorieEntries
            Get
                ' The error check comes first, so a failed count surfaces as an exception here
                ' rather than as a default or empty result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_BerekenAantalHistorieEntries)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries the outcome of confirming a sample check; like every class in this namespace it
    ''' keeps the raw values and casts on each read of Result.
    ''' </summary>
    Public Class bevestigSteekproefCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_BevestigSteekproef
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast happens on every read, so reading Result twice runs the check and the
                ' cast twice over the same stored element.
                Return CType(Me.results(0), Backend_Apk_Result_BevestigSteekproef)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for checking a sample; the stored array and the base-class error state are
    ''' fixed once the constructor returns.
    ''' </summary>
    Public Class controleerSteekproefCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_ControleerSteekproef
            Get
                ' If the call was cancelled this throws even when the array holds a value, because
                ' the cancelled check comes before any read of results.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_ControleerSteekproef)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for a history overview request; zoekenCompletedEventArgs below exposes the
    ''' same result type through its own Result property.
    ''' </summary>
    Public Class haalHistorieOverzichtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_HaalHistorieOverzicht
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_HaalHistorieOverzicht)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for recording a rejection; the userState passed in is kept by the base class
    ''' so a handler can match this event to the call that started it.
    ''' </summary>
    Public Class opvoerenAfkeurCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_OpvoerenAfkeur
            Get
                Me.RaiseExceptionIfNecessary
                ' Callers get Backend_Apk_Result_OpvoerenAfkeur only after the error and cancel
                ' checks pass; any other type in element 0 fails the cast.
                Return CType(Me.results(0), Backend_Apk_Result_OpvoerenAfkeur)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for recording an approval, built the same way: results first, then the
    ''' exception, cancelled flag and user state for the base class.
    ''' </summary>
    Public Class opvoerenGoedkeurCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_OpvoerenGoedkeur
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_OpvoerenGoedkeur)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for querying a rejection; only the first element of the returned values is
    ''' ever exposed.
    ''' </summary>
    Public Class opvragenAfkeurCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_OpvragenAfkeur
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_OpvragenAfkeur)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for retrieving the defect list; a handler reads it through Result once Error
    ''' is Nothing and Cancelled is False.
    ''' </summary>
    Public Class opvragenGebrekenlijstCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_OpvragenGebrekenlijst
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_OpvragenGebrekenlijst)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for querying an approval; the pattern of storing the array and casting
    ''' element 0 on each read matches the classes above.
    ''' </summary>
    Public Class opvragenGoedkeurCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_OpvragenGoedkeur
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_OpvragenGoedkeur)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for retrieving inspection-body details.
    ''' </summary>
    Public Class opvragenKeuringsinstantieGegevensCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_OpvragenKeuringsinstantieGegevens
            Get
                Me.RaiseExceptionIfNecessary
                ' A first element of another type throws InvalidCastException here rather than at
                ' construction, since the constructor never inspects the array.
                Return CType(Me.results(0), Backend_Apk_Result_OpvragenKeuringsinstantieGegevens)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for retrieving inspector details; paired with
    ''' wijzigenKeurmeesterGegevensCompletedEventArgs, which carries the result of changing them.
    ''' </summary>
    Public Class opvragenKeurmeesterGegevensCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_OpvragenKeurmeesterGegevens
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_OpvragenKeurmeesterGegevens)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for querying a sample check.
    ''' </summary>
    Public Class opvragenSteekproefCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_OpvragenSteekproef
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_OpvragenSteekproef)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for showing one history detail entry.
    ''' </summary>
    Public Class toonHistorieDetailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_ToonHistorieDetail
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_ToonHistorieDetail)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for changing inspector details; a failed change shows up only when Result is
    ''' read or when Error is checked directly.
    ''' </summary>
    Public Class wijzigenKeurmeesterGegevensCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_WijzigenKeurmeesterGegevens
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_WijzigenKeurmeesterGegevens)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for changing an inspector's PIN code; its Result follows the same error,
    ''' cancel and cast order as the other classes.
    ''' </summary>
    Public Class wijzigenKeurmeesterPincodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_WijzigenKeurmeesterPincode
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Backend_Apk_Result_WijzigenKeurmeesterPincode)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Completion data for a search; unlike its name suggests, Result is typed as the history
    ''' overview result, the same type haalHistorieOverzichtCompletedEventArgs exposes.
    ''' </summary>
    Public Class zoekenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        Private results() As Object
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        Public ReadOnly Property Result() As Backend_Apk_Result_HaalHistorieOverzicht
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 must be a Backend_Apk_Result_HaalHistorieOverzicht; a search call that
                ' completes with another type fails here with InvalidCastException.
                Return CType(Me.results(0), Backend_Apk_Result_HaalHistorieOverzicht)
            End Get
        End Property
    End Class

End Namespace
