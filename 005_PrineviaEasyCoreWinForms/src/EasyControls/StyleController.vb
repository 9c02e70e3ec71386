' A style controller whose disabled, drop-down, drop-down header, focused and read-only
' appearances all use a bold Tahoma 9.75 font, set in both constructors and again at the start of
' initialization.
Imports DevExpress.XtraEditors

Namespace EasyControls

    Public Class StyleController
        Inherits DevExpress.XtraEditors.StyleController

        Private _defaultFont As Font = SystemFonts.DefaultFont

        ''' <summary>
        ''' Initializes a new instance of the <see cref="StyleController"/> class.
        ''' </summary>
        Public Sub New()
            Dim _newFont As New Font("Tahoma", 9.75!, FontStyle.Bold)
            AppearanceDisabled.Font = _newFont
            AppearanceDropDown.Font = _newFont
            AppearanceDropDownHeader.Font = _newFont
            AppearanceFocused.Font = _newFont
            AppearanceReadOnly.Font = _newFont
        End Sub
        ''' <summary>
        ''' Stores the given font in _defaultFont, then applies the same bold fonts as the
        ''' parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal defaultFont As Font)
            _defaultFont = defaultFont
            Dim _newFont As New Font("Tahoma", 9.75!, FontStyle.Bold)
            AppearanceDisabled.Font = _newFont
            AppearanceDropDown.Font = _newFont
            AppearanceDropDownHeader.Font = _newFont
            AppearanceFocused.Font = _newFont
            AppearanceReadOnly.Font = _newFont
        End Sub

        ''' <summary>
        ''' The fonts are set after the base BeginInit, so each init cycle puts them back; every
        ''' call creates a new Font object shared by the five appearances.
        ''' </summary>
        Public Overrides Sub BeginInit()
            MyBase.BeginInit()

            Dim _newFont As New Font("Tahoma", 9.75!, FontStyle.Bold)
            AppearanceDisabled.Font = _newFont
            AppearanceDropDown.Font = _newFont
            AppearanceDropDownHeader.Font = _newFont
            AppearanceFocused.Font = _newFont
            AppearanceReadOnly.Font = _newFont
        End Sub

    End Class

End Namespace
