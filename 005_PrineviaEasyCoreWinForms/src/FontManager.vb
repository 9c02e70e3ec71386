''' <summary>
''' Holds one application-wide font, exposed through a lazily created Instance and taken at
''' construction from the DevExpress WindowsFormsSettings default font. Assigning CurrentFont stores
''' the font and writes it into the DevExpress AppearanceObject and WindowsFormsSettings defaults
''' for both normal and menu text; the constructor only reads the default and changes no global
''' setting.
''' </summary>
Public Class FontManager

#Region "Singleton"

    Private Shared _Instance As FontManager

    Public Shared ReadOnly Property Instance As FontManager
        Get
            If (_Instance Is Nothing) Then
                _Instance = New FontManager()
            End If

            Return _Instance
        End Get
    End Property

#End Region

    Public Sub New()
        _CurrentFont = DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont
    End Sub

    Private Property _CurrentFont As Font
    Public Property CurrentFont As Font
        Set(value As Font)
            _CurrentFont = value

            ' Update all parts of the app:
            DevExpress.Utils.AppearanceObject.DefaultFont = _CurrentFont ' DevExpress Global Settings
            DevExpress.Utils.AppearanceObject.DefaultMenuFont = _CurrentFont ' DevExpress Global Settings
            DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont = _CurrentFont
            DevExpress.XtraEditors.WindowsFormsSettings.DefaultMenuFont = _CurrentFont

        End Set
        Get
            Return _CurrentFont
        End Get
    End Property
End Class
