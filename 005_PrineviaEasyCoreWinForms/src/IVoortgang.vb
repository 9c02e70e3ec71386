''' <summary>
''' Declares a progress display with two bars, P1 and P2, each with its own range, value, step and
''' reset, plus a Cancel flag and a display style from EcVoortgangStyle.
''' </summary>
Public Enum EcVoortgangStyle
    Geen
    Standaard
    Werk
    AlleenVoorgrond
    VoorgrondenAchtergrond
    FullscreenAllowCancel
End Enum

''' <summary>
''' Only members are declared, so when Cancel becomes true and what Show uses without a style is up
''' to each implementation.
''' </summary>
Public Interface IVoortgang
    Property Titel As String
    Property Melding As String
    Property Text As String
    Property P1Omschrijving As String
    Property P2Omschrijving As String
    Property P1Min As Integer
    Property P1Max As Integer
    Property P1Value As Integer
    Property P2Min As Integer
    Property P2Max As Integer
    Property P2Value As Integer
    Property Cancel As Boolean
    Property Style As EcVoortgangStyle
    ReadOnly Property IsVisible As Boolean
    Property BaseControl As Control
    Property AutoDisableBaseControl As Boolean
    Property AllowRefocus As Boolean
    Property StepValue As Integer
    Property StepValueMax As Integer
    Sub Show()
    Sub Show(style As EcVoortgangStyle)
    Sub Hide()
    Sub P1Step()
    Sub P2Step()
    Sub P1Reset()
    Sub P2Reset()
End Interface
