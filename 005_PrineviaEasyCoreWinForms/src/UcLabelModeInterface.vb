''' <summary>
''' <b>UcLabelModeInterface</b><para/>
''' Gebruik dit om een control de mogelijkheid te geven, tijdens runtime, in 'label-mode' te schakelen.
''' </summary>
Public Interface UcLabelModeInterface
    ''' <summary>
    ''' Settable at runtime, so implementations must handle switching in both directions.
    ''' </summary>
    Property LabelMode As Boolean

End Interface
