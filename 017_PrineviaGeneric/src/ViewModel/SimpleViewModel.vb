' Provides a base view model that keeps property values in a name-keyed bag, attribute values per
' property, and a change state. Derived classes store values through SetValue, which raises
' PropertyChanged via NotifyChange; that reruns the SetAttributes hook and turns Unchanged into
' Modified. AcceptChanges resets the state to Unchanged, MarkAsRemoved sets Removed, and a new
' instance starts as Created. Validation and actions go through public interface methods to
' overridable hooks, and ViewModelAction forwards Execute to its Target so that target's DoAction
' receives the action.
Option Explicit On
Option Infer Off
Option Strict On
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Text

Namespace ViewModel
    ''' <summary>
    ''' Carries the key that a lookup failed on; the parameterless constructor leaves Key as
    ''' Nothing.
    ''' </summary>
    Public Class DataNotFoundEventArgs
        Inherits EventArgs

        Public Property Key As Object

        Public Sub New()

        End Sub

        Public Sub New(key As Object)
            Me.Key = key
        End Sub

    End Class

    Public Class ViewModel
        Implements IViewModel, IViewModelValidator

        ''' <summary>
        ''' Maps each property name to its own attribute-to-value dictionary; SetAttribute creates
        ''' the inner dictionary on first use.
        ''' </summary>
        Dim _attributes As New Dictionary(Of String, Dictionary(Of ViewModelAttributes, Object))
        ''' <summary>
        ''' Holds property values by name; SetValue is the only writer.
        ''' </summary>
        Dim _bag As New Dictionary(Of String, Object)
        ''' <summary>
        ''' Changes only through AcceptChanges, MarkAsRemoved and NotifyChange.
        ''' </summary>
        Dim _state As ViewModelState = ViewModelState.Created
        Public Event PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


        ''' <summary>
        ''' Geef de status van het viewmodel weer
        ''' </summary>
        Public Overridable ReadOnly Property State() As ViewModelState Implements IViewModel.State
            Get
                Return _state
            End Get
        End Property

        ''' <summary>
        ''' Create a new viewModel
        ''' </summary>
        Public Sub New()
            ' A SetAttributes override runs here, inside the base constructor, before a derived
            ' class's field initializers and constructor body, so it must not depend on them.
            SetAttributes()
        End Sub


#Region "Change state"

        ''' <summary>
        ''' Geef aan dat de changes geaccepteerd zijn, en de state terug onveranderd wordt
        ''' </summary>
        Public Overridable Sub AcceptChanges() Implements IViewModel.AcceptChanges
            _state = ViewModelState.Unchanged
            ' The name State is excluded from the Modified transition in NotifyChange, so
            ' accepting does not mark the item modified again.
            NotifyChange("State")
        End Sub

        ''' <summary>
        ''' Zet de status van het item op weggehaald.
        ''' </summary>
        Public Sub MarkAsRemoved() Implements IViewModel.MarkAsRemoved
            ' Raises no PropertyChanged; ViewModelCollection calls this for items whose state is
            ' not Created when they leave the list.
            _state = ViewModelState.Removed
        End Sub

        ''' <summary>
        ''' Keep track of the changes
        ''' </summary>
        Protected Sub NotifyChange(propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            ' Listeners receive the event before attributes are reapplied and the state moves.
            ' Only Unchanged becomes Modified: a Created item stays Created and a Removed item
            ' stays Removed.
            If Not propertyName.Equals("State") Then
                SetAttributes()
                If _state = ViewModelState.Unchanged Then _state = ViewModelState.Modified
            End If
        End Sub

#End Region

#Region "Store values"

        Public Function GetValue(Of T)(propertyName As String, Optional defaultValue As T = Nothing) As T
            ' A name never set returns defaultValue, which is T's default unless the caller passes
            ' one.
            If _bag.ContainsKey(propertyName) Then
                Return CType(_bag.Item(propertyName), T)
            End If
            Return defaultValue
        End Function

        Protected Sub SetValue(propertyName As String, value As Object)
            ' Stores and notifies when the name is new, the stored value is Nothing, or Equals
            ' says the value differs; setting 5 over a stored 5 does nothing, but setting anything
            ' over a stored Nothing always notifies.
            If Not _bag.ContainsKey(propertyName) OrElse _bag(propertyName) Is Nothing OrElse Not _bag(propertyName).Equals(value) Then
                _bag(propertyName) = value
                NotifyChange(propertyName)
            End If

        End Sub

#End Region


#Region "Attributes"

        ''' <summary>
        ''' Haal een attribuut op
        ''' </summary>
        Public Function GetAttribute(Of T)(propertyName As String, attribute As ViewModelAttributes) As T
            ' A missing property or attribute returns T's default, so for a Boolean attribute
            ' False cannot be told apart from absent; HasAttribute makes that distinction.
            If Not _attributes.ContainsKey(propertyName) Then
                Return Nothing
            End If
            Dim attr As Dictionary(Of ViewModelAttributes, Object) = _attributes.Item(propertyName)
            If Not attr.ContainsKey(attribute) Then
                Return Nothing
            End If
            Return CType(attr.Item(attribute), T)
        End Function

        Public Function HasAttribute(propertyName As String, attribute As ViewModelAttributes) As Boolean
            If Not _attributes.ContainsKey(propertyName) Then
                Return False
            End If
            If Not _attributes(propertyName).ContainsKey(attribute) Then
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Adds or overwrites the value without raising PropertyChanged or touching the state.
        ''' </summary>
        Public Sub SetAttribute(propertyName As String, attribute As ViewModelAttributes, value As Object)
            Dim attr As Dictionary(Of ViewModelAttributes, Object)
            If Not _attributes.ContainsKey(propertyName) Then
                attr = New Dictionary(Of ViewModelAttributes, Object)()
                _attributes.Add(propertyName, attr)
            Else
                attr = _attributes.Item(propertyName)
            End If
            If Not attr.ContainsKey(attribute) Then
                attr.Add(attribute, value)
            Else
                attr.Item(attribute) = value
            End If
        End Sub

#End Region


        ''' <summary>
        ''' Debugging
        ''' </summary>
        Public Function GetContents() As String
            Dim sb As New StringBuilder()
            sb.AppendLine(Me.GetType().ToString())
            ' Only names with a stored value are listed, each followed by an Attributes line when
            ' it has attributes; attributes of names never given a value are not shown.
            For Each entry As KeyValuePair(Of String, Object) In _bag
                sb.AppendLine(String.Format("{0} : {1}", entry.Key, entry.Value))
                If (Not _attributes.ContainsKey(entry.Key)) Then Continue For
                sb.Append("Attributes :")
                Dim attr As Dictionary(Of ViewModelAttributes, Object) = _attributes.Item(entry.Key)
                For Each a As ViewModelAttributes In attr.Keys
                    sb.AppendFormat(" [{0} : {1}] ", a, attr.Item(a))
                Next
                sb.AppendLine()
            Next
            Return sb.ToString()
        End Function

#Region "Change methods"

        ''' <summary>
        ''' Kun je overschrijven voor het toekennen van attributen, of het hertoekennen. Default wordt hier niets ingezet
        ''' </summary>
        Protected Overridable Sub SetAttributes()
        End Sub

#End Region

#Region "Validation methods"

        ''' <summary>
        ''' Merk voor impementators - de interface IViewModelValidator wordt gevraagd. Niet doen manueel
        ''' </summary>
        Public Sub Validate() Implements IViewModelValidator.Validate
            ' DoValidation does nothing unless overridden.
            DoValidation()
        End Sub

        ''' <summary>
        ''' Kun je overschrijven
        ''' </summary>
        Protected Overridable Sub DoValidation()
        End Sub

#End Region

#Region "Action methods"

        ''' <summary>
        ''' Uitvoeren van een actie, is een openbare routine voor impelentators
        ''' </summary>
        Public Sub ExecuteAction(action As IViewModelAction) Implements IViewModel.ExecuteAction
            ' The default DoAction ignores the action; overrides can inspect action.Name.
            DoAction(action)
        End Sub

        ''' <summary>
        ''' Kun je overschrijven
        ''' </summary>
        Protected Overridable Sub DoAction(action As IViewModelAction)
        End Sub

#End Region

    End Class

    Public Class ViewModelAction
        Inherits Component
        Implements IViewModelAction

        Public Sub Execute() Implements IViewModelAction.Execute
            ' With no Target the call does nothing; otherwise the target receives this action,
            ' name included.
            If Target IsNot Nothing Then
                Target.ExecuteAction(Me)
            End If
        End Sub

        Public Property Name As String Implements IViewModelAction.Name

        Public Property Target As IViewModel Implements IViewModelAction.Target

    End Class

End Namespace
