' Describes a named operation that acts on a target view model when Execute is called.
Namespace ViewModel
Public Interface IViewModelAction
    Property Name As String
    Property Target As IViewModel
    Sub Execute()
End Interface
End Namespace
