''' <summary>
''' User-control contracts for binding through a BindingSource, field and read-only target property,
''' and for constants by controller, table and column. Further contracts cover module-start
''' arguments, default values, event notification and a set of registrable events.
''' </summary>
Public Interface UcBindingInterface
    Property BindingSource As BindingSource
    Property BindingField As String
    ReadOnly Property BindingProperty As String
End Interface

Public Interface UcConstantsInterface
    Property ConstantsController As UcBaseConstantsController
    Property ConstantsTable As String
    Property ConstantsColumn As String
End Interface

Public Interface UcArgumentInterface
    Sub ZetArgumenten(e As UcModuleStartEventArgs)
End Interface

Public Interface UcDefaultInterface
    Property DefaultValue As Object
    Sub SetDefault()
End Interface

Public Interface UcEventInterface
    Sub Notify(sender As Object, e As EventArgs)
End Interface

Public Interface UcEventRegistrationInterface
    ''' <summary>
    ''' Each value is a distinct power of two, so events combine with Or; for example OnEnter Or
    ''' OnLeave = 3. None (0) means no events are registered.
    ''' </summary>
    <Flags>
    Enum eRegisterableEvents
        None = 0
        OnEnter = 1
        OnLeave = 2
        OnGotFocus = 4
        OnLostFocus = 8
        OnClick = 16
        OnValidate = 32
        OnValidated = 64
        OnFocusedColumnChanged = 128
        OnFocusedRowChanged = 256
    End Enum

    ReadOnly Property RegisterableEvents As eRegisterableEvents

End Interface
