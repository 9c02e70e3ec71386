' Enumerations for a view model's change-tracking state and the attribute kinds a field can carry.
Namespace ViewModel
''' <summary>
''' With no explicit values, the members are numbered 0 to 3 in declaration order.
''' </summary>
Public Enum ViewModelState
    Created
    Unchanged
    Modified
    Removed
End Enum

Public Enum ViewModelAttributes
    AllowFocus
    AllowWrite
    MaxLength
End Enum
End Namespace
