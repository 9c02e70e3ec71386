' Contract for a component that checks a view model by calling Validate, which returns nothing.
Namespace ViewModel
Public Interface IViewModelValidator
    Sub Validate()
End Interface
End Namespace
