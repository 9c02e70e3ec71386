Option Explicit On
Option Infer Off
Option Strict On

Imports System.ComponentModel

Namespace ViewModel
    ''' <summary>
    ''' Algemene handelingen voor viewmodel models
    ''' </summary>
    Public Interface IViewModel
        Inherits INotifyPropertyChanged

        ''' <summary>
        ''' Geef de status van het viewmodel weer
        ''' </summary>
        ReadOnly Property State() As ViewModelState

        ''' <summary>
        ''' Geef aan dat de changes geaccepteerd zijn, en de state terug onveranderd wordt
        ''' </summary>
        Sub AcceptChanges()

        ''' <summary>
        ''' Zet de status van het item op weggehaald.
        ''' </summary>
        Sub MarkAsRemoved()

        ''' <summary>
        ''' Voer een actie uit
        ''' </summary>
        Sub ExecuteAction(action As IViewModelAction)

    End Interface

#Region "Mapping"

    ''' <summary>
    ''' Converts between model M and view model V in both directions.
    ''' </summary>
    Public Interface IModelBinder(Of M, V)

        Function ToModel(ByVal viewModel As V) As M

        Function ToViewModel(ByVal model As M) As V

    End Interface

#End Region

End Namespace
