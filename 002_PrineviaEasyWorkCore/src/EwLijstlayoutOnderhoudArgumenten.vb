''' <summary>
''' InternPrintnr has no initializer, so it starts at 0. Both flags default to False.
''' </summary>
Public Class EwLijstlayoutOnderhoudArgumenten

    ''' <summary>
    ''' Het intern printnummer van de te bewerken lijstlayout.
    ''' </summary>
    Public Property InternPrintnr As Integer

    Public Property StartInEditMode As Boolean = False

    Public Property CloseDirectly As Boolean = False

End Class
