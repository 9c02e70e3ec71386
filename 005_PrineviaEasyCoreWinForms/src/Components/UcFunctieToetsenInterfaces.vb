' Contracts for function keys: one side reports whether keys are disabled or external and supplies
' the UcFunctieToetsen control. The other receives a FunctionKeys value and a control passed
' ByRef, which it may reassign.
Namespace Components

    Public Interface IHasFunctionKeys
        ReadOnly Property DisableFunctionKeys As Boolean
        ReadOnly Property UsingExternalFunctionKeys As Boolean
        Function GetFunctionKeysControl() As UcFunctieToetsen
    End Interface

    Public Interface IReceiveFunctionKeys
        Sub ReceiveFunctionKey(functietoets As UcFunctieToetsen.FunctionButton.FunctionKeys, ByRef control As Control)
    End Interface

End Namespace
