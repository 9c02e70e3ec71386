' Keeps a stack of function-key bars (UcFunctieToetsen), one entry per form, and sends each
' pressed function key to the control held by the newest entry. A focus change enters through
' SetActiveControl. DetectActiveFunctionKeys then walks up the parent chain to find the
' IHasFunctionKeys owner and its form. SetActiveFunctionKeys either pushes a new entry, wiring the
' form's KeyDown/KeyUp and the bar's key event, or pops every entry above an existing one for that
' form. Entries whose form is gone or hidden are popped from the end before every change and every
' key press, and SetFunctietoets/DisableFunctietoetsen act only for the control that owns the top
' entry. MessageHub is a separate singleton that hands published EventArgs to subscribers
' registered for that exact runtime type.
Namespace Components
    Public Class FunctionKeysGlobals

        Public Shared Property EnableNewFunctionKeys As Boolean = False

        ''' <summary>
        ''' Every logging guard in the manager tests LogActivity together with LogLevel &gt;= 1 or
        ''' LogLevel &gt;= 2, so with the default of 2 both kinds of guard pass once LogActivity is
        ''' on.
        ''' </summary>
        Public Shared Property LogActivity As Boolean = False
        Public Shared Property LogLevel As Integer = 2

        ' '1' = as much as possible
        ' '2' = only relevant data 


    End Class

    ''' <summary>
    ''' One stack entry: the form whose bar is active, the bar itself, its IHasFunctionKeys owner
    ''' and the controls that currently receive keys.
    ''' </summary>
    Public Class FunctionKeysItem

#Region "Properties"

        ''' <summary>
        ''' Set to the list count at the moment of insertion, and entries only ever leave the list
        ''' as a tail, so Level equals the entry's index, e.g. the third entry pushed has Level 2.
        ''' </summary>
        Public Property Level As Integer
        Public Property ParentForm As Form
        Public Property ActiveControl As Control

        ''' <summary>
        ''' Compared by reference on the next focus change; a different input control makes the
        ''' owner reset and set its keys again.
        ''' </summary>
        Public Property ActiveInputControl As Control


        Public Property ControlWithFunctionKeys As IHasFunctionKeys
        Public Property Functietoetsen As UcFunctieToetsen

#End Region

        Public Overrides Function ToString() As String
            Return $"Level: {Level}, ParentForm: {ParentForm}"
        End Function
    End Class

    Public Class FunctionKeysManager
        ''' <summary>
        ''' Created on the first read of Instance and never reset, so all callers share one stack.
        ''' </summary>
        Private Shared _instance As FunctionKeysManager = Nothing

        Public Shared ReadOnly Property Instance() As FunctionKeysManager
            Get

                If (_instance Is Nothing) Then
                    _instance = New FunctionKeysManager()
                End If

                Return _instance


            End Get
        End Property

        ''' <summary>
        ''' Used as a stack: the last element is the active entry. Lookups by form use
        ''' SingleOrDefault, which throws if two entries ever share a form, so only one entry per
        ''' form may exist.
        ''' </summary>
        Private _activeFunctionKeysByForm As New List(Of FunctionKeysItem)

        ''' <summary>
        ''' Returns the field itself, not a copy, so changes made by a caller bypass the handler
        ''' wiring done here.
        ''' </summary>
        Public ReadOnly Property ActiveFunctionKeysByForm As List(Of FunctionKeysItem)
            Get
                Return _activeFunctionKeysByForm
            End Get
        End Property

        ' Verstuurt de geactiveerde functietoetsen als het geactiveerde control functietoetsen heeft.
        Public Sub SetActiveControl(activeControl As Control, activeInputControl As Control)

            ' Static locals keep the previous call's controls between calls, on this instance.
            ' They only decide whether activeControl is swapped below; detection runs on every
            ' call anyway.
            Static oldActiveControl As Control = Nothing
            Static oldActiveInputControl As Control = Nothing

            ' Get the base control of the active input control
            activeInputControl = GlobalFunctions.GetBaseControl(activeInputControl)

            ' Log the active control change event if logging is enabled
            If activeControl IsNot Nothing Then
                If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 2 Then
                End If
            End If

            ' If the active control is different from the previous one
            If (oldActiveControl IsNot activeControl) OrElse (oldActiveInputControl IsNot activeInputControl) Then
                If (oldActiveControl IsNot activeControl) Then
                    ' Update the old active control
                    oldActiveControl = activeControl

                    ' When the outer control changed and the focused input's base control is
                    ' itself a UcBaseFunctionkeysDevX, that module becomes the active control, so
                    ' HasRights later recognises it as the owner.
                    If TypeOf activeInputControl Is UcBaseFunctionkeysDevX Then
                        activeControl = activeInputControl

                        If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 2 Then
                            ' Log the active control change event
                        End If

                    End If

                End If

                ' Update the old active input control
                oldActiveInputControl = activeInputControl


            End If

            ' Called even when nothing changed, so repeated focus events re-run detection and can
            ' pop entries above this form.
            DetectActiveFunctionKeys(activeControl, activeInputControl)
        End Sub


        ''' <summary>
        ''' Finds the owner of the keys by walking up from the focused input. When there is no
        ''' input, it first descends into nested containers to find the focused control. The walk
        ''' stops after the first Form, and the last IHasFunctionKeys passed wins, so the outermost
        ''' one below the form owns the keys. Example: TextBox in ucA in ucB on Form1, both uc's
        ''' IHasFunctionKeys, TextBox not: activeControl becomes ucA and the owner is ucB.
        ''' </summary>
        Private Sub DetectActiveFunctionKeys(activeControl As Control, activeInputControl As Control)

            ' Nothing to detect without an active control; the stack is left as it is.
            If activeControl IsNot Nothing Then
                Dim searchForm As Form = Nothing
                Dim searchControlWithFunctionKeys As Control = Nothing
                Dim searchStartControl As Control = Nothing

                ' Get the search start control
                If activeInputControl Is Nothing Then
                    ' Find active input control
                    Dim activeInput = FindActiveInputControl(activeControl)

                    ' A container with no focused child gives Nothing, and the search then starts
                    ' at activeControl itself instead of a parent.
                    If activeInput Is Nothing Then
                        searchStartControl = activeControl
                    Else
                        searchStartControl = activeInput.Parent
                    End If

                Else
                    searchStartControl = activeInputControl.Parent
                End If

                ' TypeOf on Nothing is False, so a missing input also clears activeControl; it is
                ' then refilled by the first, innermost IHasFunctionKeys met while walking up.
                If TypeOf (activeInputControl) IsNot IHasFunctionKeys Then
                    activeControl = Nothing
                End If

                ' Search for the active form
                While searchForm Is Nothing And searchStartControl IsNot Nothing
                    If TypeOf (searchStartControl) Is IHasFunctionKeys Then
                        searchControlWithFunctionKeys = searchStartControl

                        If activeControl Is Nothing Then
                            activeControl = searchStartControl
                        End If
                    End If

                    If TypeOf (searchStartControl) Is Form Then
                        searchForm = searchStartControl
                    End If

                    ' The form itself is checked for IHasFunctionKeys before the loop ends, so a
                    ' form implementing it can become the owner.
                    searchStartControl = searchStartControl.Parent
                End While


                ' Set the active function keys
                If searchControlWithFunctionKeys IsNot Nothing Then
                    If TypeOf (searchControlWithFunctionKeys) Is IHasFunctionKeys Then
                        Me.SetActiveFunctionKeys(activeControl, activeInputControl, TryCast(searchControlWithFunctionKeys, IHasFunctionKeys))
                    End If
                Else
                    ' Reached only when no ancestor implements IHasFunctionKeys; activeControl
                    ' still holds the caller's value only if the input control itself implements
                    ' IHasFunctionKeys, otherwise it is Nothing and no entry changes.
                    If TypeOf (activeControl) Is IHasFunctionKeys Then
                        Me.SetActiveFunctionKeys(activeControl, activeInputControl, TryCast(activeControl, IHasFunctionKeys))
                    End If
                End If
            End If

        End Sub

        ''' <summary>
        ''' Either pushes a new entry for a form not yet on the stack or rewinds the stack to an
        ''' existing entry for that form. An invisible or missing active control changes nothing,
        ''' not even the purge.
        ''' </summary>
        Private Sub SetActiveFunctionKeys(activeControl As Control, activeInputControl As Control, controlWithFunctionKeys As IHasFunctionKeys)

            If activeControl IsNot Nothing AndAlso activeControl.Visible Then

                ' Purge all the invisible function keys
                PurgeInvisibleFunctionKeys()

                ' An owner returning no bar leaves the stack untouched.
                Dim functietoetsen As UcFunctieToetsen = controlWithFunctionKeys.GetFunctionKeysControl()

                If functietoetsen IsNot Nothing Then

                    ' The bar's hosting form is the key for the stack, not the form of the focused
                    ' control.
                    Dim parentForm As Form = GetFormByFunctionKeys(functietoetsen)

                    ' Entries are only added with a non-null form, so a bar outside any form never
                    ' matches here and takes the push path below.
                    Dim activeFunctionKeysItem = _activeFunctionKeysByForm.Where(Function(f) f.ParentForm Is parentForm).SingleOrDefault()

                    ' Read before any Add, so it becomes the new entry's Level, e.g. with two
                    ' entries the new one gets Level 2.
                    Dim fkCount As Integer = _activeFunctionKeysByForm.Count


                    If activeFunctionKeysItem Is Nothing Then
                        If FunctionKeysGlobals.LogActivity Then
                        End If


                        ' Make sure that also the global keys can be triggered from now on even if no longer using 
                        ' the global usercontrol.
                        If (parentForm Is Nothing) Then

                            If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 2 Then
                                ' Log the setting route
                            End If

                            ' A bar not hosted on any form gets no stack entry. Its owner is only
                            ' asked to set keys for the input, unless it uses external function
                            ' keys, and any exception from that call is swallowed.
                            Try

                                If (controlWithFunctionKeys IsNot Nothing) AndAlso Not controlWithFunctionKeys.UsingExternalFunctionKeys Then
                                    If (TypeOf (controlWithFunctionKeys) Is UcBaseFunctionkeysDevX) Then
                                        CType(controlWithFunctionKeys, UcBaseFunctionkeysDevX).RaiseSetFunctietoetsenVoorControl(activeInputControl)

                                        If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then


                                        End If

                                    End If
                                End If


                            Catch ex As Exception
                            End Try

                            Exit Sub

                        End If

                        Dim functionKeysItem As FunctionKeysItem = New FunctionKeysItem()
                        functionKeysItem.Level = fkCount
                        functionKeysItem.ParentForm = parentForm
                        functionKeysItem.ActiveControl = activeControl
                        functionKeysItem.ActiveInputControl = activeInputControl
                        functionKeysItem.ControlWithFunctionKeys = controlWithFunctionKeys
                        functionKeysItem.Functietoetsen = functietoetsen

                        ' Forms that use the global keys have KeyPreview set to true, the active functionkeys should not implement this to prevent conficts
                        'zolang globale keys overblijven kan dit niet uit
                        parentForm.KeyPreview = True

                        ' Was hier nodig, omdat in de Winkel het event anders mislukt
                        AddHandler functietoetsen.Functietoets_Ingedrukt, AddressOf Me.ActiveFunctionKeys_Functietoets_Ingedrukt
                        ' Together with KeyPreview set above, the form sees key presses before the
                        ' focused control and passes them to the bar, which raises
                        ' Functietoets_Ingedrukt back into this manager.
                        AddHandler parentForm.KeyDown, AddressOf functietoetsen.Parent_KeyDown
                        AddHandler parentForm.KeyUp, AddressOf functietoetsen.Parent_KeyUp

                        ' Added only after wiring, so the top entry always has live handlers.
                        _activeFunctionKeysByForm.Add(functionKeysItem)

                        If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then
                            ' Log the add of activeFunctionKeysItem
                        End If

                        If (TypeOf (controlWithFunctionKeys) Is UcBaseFunctionkeysDevX) Then
                            ' Raised after the push, so any callback into SetFunctietoets or
                            ' DisableFunctietoetsen is checked against this new top entry.
                            CType(controlWithFunctionKeys, UcBaseFunctionkeysDevX).RaiseSetFunctietoetsenVoorControl(activeInputControl)
                            If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then


                            End If
                        End If

                        Exit Sub
                    Else
                        ' Found an activeFunctionKeysItem, update
                        Dim removes = _activeFunctionKeysByForm.Where(Function(f) f.Level > activeFunctionKeysItem.Level).ToList()

                        ' Every entry pushed after the matched form is unwired and removed, so
                        ' returning focus to an earlier form makes it the top again, e.g. levels
                        ' 0,1,2 with a match at 0 leave only 0. ToList above takes a snapshot, so
                        ' removing inside the loop is allowed.
                        For Each remove In removes
                            If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then
                                ' Log purge
                            End If

                            If (remove.Functietoetsen IsNot Nothing) Then
                                RemoveHandler remove.Functietoetsen.Functietoets_Ingedrukt, AddressOf Me.ActiveFunctionKeys_Functietoets_Ingedrukt
                                RemoveHandler remove.ParentForm.KeyDown, AddressOf remove.Functietoetsen.Parent_KeyDown
                                RemoveHandler remove.ParentForm.KeyUp, AddressOf remove.Functietoetsen.Parent_KeyUp
                            End If

                            _activeFunctionKeysByForm.Remove(remove)
                        Next

                        ' If controlwithfunctionkeys need to be reactivated with lowest level (sibling focus change), remove the childs between
                        activeFunctionKeysItem.ActiveControl = activeControl

                        ' En delegate ergens aanroepen
                        If (activeInputControl IsNot Nothing) AndAlso (activeFunctionKeysItem.ActiveInputControl IsNot activeInputControl) Then
                            ' The input changed: the bar is cleared through the rights check,
                            ' which compares against the ActiveControl just stored on this now-top
                            ' entry, and then the module is asked to fill the keys for the new
                            ' input.
                            activeFunctionKeysItem.ActiveInputControl = activeInputControl
                            Me.DisableFunctietoetsen(activeControl, False)

                            If (TypeOf (activeFunctionKeysItem.ActiveControl) Is UcBaseFunctionkeysDevX) Then
                                CType(activeFunctionKeysItem.ActiveControl, UcBaseFunctionkeysDevX).RaiseSetFunctietoetsenVoorControl(activeInputControl)

                                If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then


                                End If

                            End If
                        ElseIf (TypeOf (activeFunctionKeysItem.ActiveControl) Is UcBaseFunctionkeysDevX) AndAlso (activeInputControl Is Nothing) Then        ' delegate is not raised  while no input control receives focus
                            ' Focus left every input inside a UcBaseFunctionkeysDevX: the stored
                            ' input is cleared, the bar is emptied and the module is called with
                            ' Nothing so it can set the keys for that state.
                            activeFunctionKeysItem.ActiveInputControl = activeInputControl
                            Me.DisableFunctietoetsen(activeControl, False)

                            If (TypeOf (activeFunctionKeysItem.ActiveControl) Is UcBaseFunctionkeysDevX) Then
                                CType(activeFunctionKeysItem.ActiveControl, UcBaseFunctionkeysDevX).RaiseSetFunctietoetsenVoorControl(activeInputControl)
                                If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then



                                End If
                            End If

                        End If

                        If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then
                            If activeFunctionKeysItem.ActiveInputControl IsNot Nothing Then
                            End If


                        End If
                    End If
                End If
            End If

        End Sub

        ''' <summary>
        ''' Returns the nearest Form above the bar, starting at its parent, or Nothing when the bar
        ''' is not placed inside a form.
        ''' </summary>
        Private Function GetFormByFunctionKeys(functietoetsen As UcFunctieToetsen) As Form
            Dim searchStartControl As Control = functietoetsen.Parent
            Dim searchForm As Form = Nothing

            While searchStartControl IsNot Nothing And searchForm Is Nothing

                If TypeOf (searchStartControl) Is Form Then
                    searchForm = searchStartControl
                End If

                searchStartControl = searchStartControl.Parent
            End While

            Return searchForm
        End Function

        Private Function FindControlWithFunctionKeys(functietoetsen As UcFunctieToetsen) As Control
            ' Matches by reference on the bar; SingleOrDefault throws if the same bar sits in two
            ' entries.
            Dim activeFunctionKeysItem = _activeFunctionKeysByForm.Where(Function(f) ReferenceEquals(f.Functietoetsen, functietoetsen)).SingleOrDefault()

            If (activeFunctionKeysItem Is Nothing) Then
                Return Nothing
            Else
                Return activeFunctionKeysItem.ControlWithFunctionKeys
            End If

        End Function

        ''' <summary>
        ''' Descends through nested ContainerControl.ActiveControl, e.g. Form to UserControl to
        ''' TextBox yields the TextBox. A container with no focused child yields Nothing, because
        ''' TypeOf Nothing ends the loop.
        ''' </summary>
        Private Function FindActiveInputControl(baseControl As Control) As Control
            Dim activeInputControl As Control = baseControl

            While TypeOf (activeInputControl) Is ContainerControl
                activeInputControl = CType(activeInputControl, ContainerControl).ActiveControl
            End While

            Return activeInputControl
        End Function

        ''' <summary>
        ''' Returns the control itself or its nearest ancestor that is a UcBaseFunctionkeysDevX, or
        ''' Nothing when none exists.
        ''' </summary>
        Private Function FindUcBaseModule(control As Control) As UcBaseFunctionkeysDevX
            Dim searchControl As Control = control
            Dim baseControl As UcBaseFunctionkeysDevX = Nothing

            While searchControl IsNot Nothing And baseControl Is Nothing
                If TypeOf (searchControl) Is UcBaseFunctionkeysDevX Then
                    baseControl = searchControl
                End If

                searchControl = searchControl.Parent
            End While

            Return baseControl
        End Function

        ''' <summary>
        ''' Active control of the top entry, or Nothing on an empty stack; HasRights compares
        ''' senders against it.
        ''' </summary>
        Private Function GetActiveControl() As Control
            Dim activeFunctionKeysByForm = _activeFunctionKeysByForm.LastOrDefault()

            If (activeFunctionKeysByForm Is Nothing) Then
                Return Nothing
            Else
                Return activeFunctionKeysByForm.ActiveControl
            End If

        End Function

        ''' <summary>
        ''' Pops only from the end and stops at the first entry whose form is still shown, so a
        ''' hidden form below a visible one keeps its entry until everything above it is gone.
        ''' </summary>
        Private Sub PurgeInvisibleFunctionKeys()

            ' Purge all the invisible function keys (from the end of the list)
            Dim search As FunctionKeysItem = _activeFunctionKeysByForm.LastOrDefault()
            Dim invisible As Boolean = True

            If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 2 Then
            End If

            While search IsNot Nothing And invisible

                ' The Nothing test comes first so Visible and IsDisposed are never read on a
                ' missing form.
                invisible = search.ParentForm Is Nothing OrElse Not search.ParentForm.Visible OrElse search.ParentForm.IsDisposed

                If invisible Then
                    If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then
                        ' Log delete of activeFunctionKeysItem
                    End If

                    If (search.Functietoetsen IsNot Nothing) AndAlso (search.ParentForm IsNot Nothing) Then
                        RemoveHandler search.Functietoetsen.Functietoets_Ingedrukt, AddressOf Me.ActiveFunctionKeys_Functietoets_Ingedrukt
                        RemoveHandler search.ParentForm.KeyDown, AddressOf search.Functietoetsen.Parent_KeyDown
                        RemoveHandler search.ParentForm.KeyUp, AddressOf search.Functietoetsen.Parent_KeyUp
                    End If

                    _activeFunctionKeysByForm.Remove(search)
                    search = _activeFunctionKeysByForm.LastOrDefault()
                End If

            End While

        End Sub

        ''' <summary>
        ''' Unwires all three handlers of each entry and empties the stack, leaving no form or bar
        ''' referenced by the manager.
        ''' </summary>
        Public Sub ClearAllHandlers()
            For Each activeFunctionKeysItem In _activeFunctionKeysByForm
                If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then
                    ' Log the stoping of the channel
                End If

                RemoveHandler activeFunctionKeysItem.Functietoetsen.Functietoets_Ingedrukt, AddressOf Me.ActiveFunctionKeys_Functietoets_Ingedrukt
                RemoveHandler activeFunctionKeysItem.ParentForm.KeyDown, AddressOf activeFunctionKeysItem.Functietoetsen.Parent_KeyDown
                RemoveHandler activeFunctionKeysItem.ParentForm.KeyUp, AddressOf activeFunctionKeysItem.Functietoetsen.Parent_KeyUp
            Next

            _activeFunctionKeysByForm.Clear()
        End Sub

        ''' <summary>
        ''' Raised by any wired bar; the sender is ignored and the key always goes to the top
        ''' entry's active control. Handled is set only when that control is visible and implements
        ''' IReceiveFunctionKeys; otherwise the event args are left unchanged.
        ''' </summary>
        Private Sub ActiveFunctionKeys_Functietoets_Ingedrukt(sender As Object, e As UcFunctieToetsIngedruktEventArgs)

            ' Purge all the invisible function keys
            Me.PurgeInvisibleFunctionKeys()

            ' Get the active function keys item
            Dim activeFunctionKeysItem As FunctionKeysItem = _activeFunctionKeysByForm.LastOrDefault()

            If activeFunctionKeysItem Is Nothing Then
                If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then
                    ' Log the missing of an active function keys item
                End If

                Exit Sub
            End If

            ' Get active control, which should receive the keys
            Dim activeControl As Control = activeFunctionKeysItem.ActiveControl

            If activeControl Is Nothing Then
                If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then
                    ' Log the missing of an active control
                End If

                Exit Sub
            End If

            If activeControl.Visible Then

                If TypeOf activeControl Is IReceiveFunctionKeys Then

                    If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then
                        ' Log the handling of a Functietoets_Ingedrukt event
                    End If

                    ' Set the pressed function key on the active control
                    CType(activeControl, IReceiveFunctionKeys).ReceiveFunctionKey(e.Functietoets, e.Control)
                    e.Handled = True
                End If
            End If

        End Sub

        ''' <summary>
        ''' Only the control owning the top entry may change the keys, and the answer is False when
        ''' the stack is empty. A sender inside a UcBaseFunctionkeysDevX is resolved to it first.
        ''' Controls are compared by reference.
        ''' </summary>
        Private Function HasRights(sender As Object) As Boolean
            Dim activeControl As Control = Me.GetActiveControl()

            If sender Is Nothing Then
                Return False
            End If

            If activeControl Is Nothing Then
                Return False
            End If

            If Not TypeOf sender Is Control Then
                Return False
            End If

            Dim senderControl = CType(sender, Control)

            If Not TypeOf senderControl Is UcBaseFunctionkeysDevX Then
                ' If sender is a sub control, search for the parent UcBaseFunctionkeysDevX
                Dim ucBaseControl As Control = FindUcBaseModule(senderControl)

                If ucBaseControl IsNot Nothing Then
                    senderControl = ucBaseControl
                End If
            End If

            Return senderControl Is activeControl
        End Function

        ''' <summary>
        ''' Bar of the top entry, or Nothing on an empty stack; both public key setters write only
        ''' to this bar.
        ''' </summary>
        Private Function GetActiveFunctietoetsen() As UcFunctieToetsen
            Dim activeFunctionKeysByForm = _activeFunctionKeysByForm.LastOrDefault()

            If activeFunctionKeysByForm Is Nothing Then
                Return Nothing
            Else
                Return activeFunctionKeysByForm.Functietoetsen
            End If

        End Function

        ''' <summary>
        ''' Callers without rights are ignored silently, so a control not on top cannot clear
        ''' another form's keys. wisTekst is passed to the bar unchanged.
        ''' </summary>
        Public Sub DisableFunctietoetsen(sender As Object, Optional wisTekst As Boolean = False)
            If Not HasRights(sender) Then
                If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 2 Then
                    ' Log the DisableFunctietoetsen no rights
                End If

                Exit Sub
            End If

            If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then
            End If

            Dim functietoetsen As UcFunctieToetsen = Me.GetActiveFunctietoetsen()

            If functietoetsen IsNot Nothing Then
                functietoetsen.DisableFunctietoetsen(wisTekst)
            End If

        End Sub

        ''' <summary>
        ''' Same rights rule as DisableFunctietoetsen; the key, text, active flag, autoHide and
        ''' optional control go to the top bar unchanged.
        ''' </summary>
        Public Sub SetFunctietoets(sender As Object, functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, tekst As String, Optional actief As Boolean = True, Optional autoHide As Boolean = True, Optional control As Control = Nothing)
            If Not HasRights(sender) Then
                If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 2 Then
                    ' Log the SetFunctietoets no rights
                End If

                Exit Sub
            End If

            If FunctionKeysGlobals.LogActivity And FunctionKeysGlobals.LogLevel >= 1 Then
            End If

            Dim functietoetsen As UcFunctieToetsen = Me.GetActiveFunctietoetsen()

            If functietoetsen IsNot Nothing Then
                functietoetsen.SetFunctietoets(functietoets, tekst, actief, autoHide, control)
            End If

        End Sub

        ''' <summary>
        ''' Gives "(none)" for Nothing, so a name can be built for a control that may be missing.
        ''' </summary>
        Private Function GetControlName(control As Control) As String
            If control Is Nothing Then
                Return "(none)"
            Else
                Return control.Name
            End If
        End Function

        ''' <summary>
        ''' Returns the form of the newest entry that is not formToShow, e.g. stack [Main, Dialog]
        ''' with formToShow Dialog gives Main; an empty stack or a stack holding only formToShow
        ''' gives Nothing. Visibility is not checked here.
        ''' </summary>
        Public Function GetVisibleParentForm(formToShow As Form) As Form
            Dim visibleParentFormItem = _activeFunctionKeysByForm.Where(Function(f) Not f.ParentForm Is formToShow).LastOrDefault()

            If visibleParentFormItem Is Nothing Then


                Return Nothing
            Else


                Return visibleParentFormItem.ParentForm
            End If


        End Function

        Public Sub ReceivedFocus(control As Control)

        End Sub

    End Class


    ''' <summary>
    ''' Lazily created singleton. The constructor is Protected, so outside this class and its
    ''' subclasses the shared Instance is the only way to get a hub.
    ''' </summary>
    Public Class MessageHub
        Private Shared _instance As MessageHub
        Private _subscriptions As List(Of MessageHubSubscription) = New List(Of MessageHubSubscription)

        Public Shared ReadOnly Property Instance() As MessageHub
            Get

                If (_instance Is Nothing) Then
                    _instance = New MessageHub()
                End If

                Return _instance

            End Get
        End Property

        Protected Sub New()

        End Sub

        ''' <summary>
        ''' The event type comes from the type argument; subscribing twice adds two entries, and the
        ''' subscriber then runs twice per publish.
        ''' </summary>
        Public Sub Subscribe(Of TEventArgs As EventArgs)(subscriber As MessageHubSubscriber)
            Dim eventType As Type = GetType(TEventArgs)
            Dim subscription As MessageHubSubscription = New MessageHubSubscription() With {.EventType = eventType, .Subscriber = subscriber}
            _subscriptions.Add(subscription)
        End Sub

        Public Sub Unsubscribe(subscriber As Object)
            ' Matches by reference and removes the subscriber from every event type it registered
            ' for.
            Dim removables As List(Of MessageHubSubscription) = _subscriptions.FindAll(Function(s) (s.Subscriber Is subscriber))

            For Each removable In removables
                _subscriptions.Remove(removable)
            Next

        End Sub

        Public Sub Publish(sender As Object, args As EventArgs)
            ' Matching uses the exact runtime type, so args of a derived EventArgs class do not
            ' reach subscribers of the base type; a Nothing args throws on GetType.
            Dim eventType As Type = args.GetType()
            ' FindAll returns a new list, so a handler may subscribe or unsubscribe during the
            ' loop without breaking the iteration.
            Dim subscriptions As List(Of MessageHubSubscription) = _subscriptions.FindAll(Function(s) (s.EventType Is eventType))

            For Each subscription In subscriptions
                subscription.HandleEvent(sender, args)
            Next

        End Sub

    End Class

    Public Class MessageHubSubscription

#Region "Properties"
        ''' <summary>
        ''' A new Guid per subscription; Unsubscribe and Publish match by subscriber and type, not
        ''' by this value.
        ''' </summary>
        Public ReadOnly Property ID As Guid
            Get
                Return _ID
            End Get
        End Property
        Private _ID As Guid = Guid.NewGuid()

        Public Property EventType As Type

        Public Property Subscriber As MessageHubSubscriber

#End Region

        Public Sub HandleEvent(sender As Object, args As EventArgs)
            ' A subscription without a subscriber is skipped instead of throwing.
            If Subscriber IsNot Nothing Then
                Subscriber.HandleEvent(sender, args)
            End If
        End Sub


        Public Overrides Function ToString() As String
            Return $"EventType: {EventType}, Subscriber: {Subscriber}"
        End Function
    End Class


End Namespace
