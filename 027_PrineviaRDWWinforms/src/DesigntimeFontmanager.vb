Imports DevExpress.Utils
Imports System.ComponentModel
Imports DevExpress.XtraEditors
''' <summary>
''' Shows the DevExpress FontEdit icon for this component in the Visual Studio toolbox.
''' </summary>
<ToolboxBitmap(GetType(DevExpress.XtraEditors.FontEdit))> _
Friend Class DesigntimeFontmanager
    Inherits Component

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first so InitializeComponent has finished before the
        ' component joins the designer container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    ''' <summary>
    ''' Has effect only in design mode. Both get and set apply the font stored in the "DefaultFont"
    ''' setting, and the set ignores the assigned value. At run time get just returns the current
    ''' default and set does nothing.
    ''' </summary>
    Public Property DefaultFont() As Font
        Get
            ' Alleen in ontwerptijd:
            If Me.DesignMode Then
                ' On success only AppearanceObject.DefaultFont changes and the menu and
                ' WindowsFormsSettings fonts keep their previous values. If the setting is missing
                ' or is not a Font, all four fall back to Tahoma 9.75.
                Try
                    ' Font uit settings lezen:
                    AppearanceObject.DefaultFont = CType(My.Settings("DefaultFont"), Font)
                Catch ex As Exception
                    ' Fout? Dan defaultFont maken en toewijzen:
                    Dim defFont As Font = New Font("Tahoma", 9.75F)
                    AppearanceObject.DefaultFont = defFont
                    AppearanceObject.DefaultMenuFont = defFont
                    WindowsFormsSettings.DefaultFont = defFont
                    WindowsFormsSettings.DefaultMenuFont = defFont
                End Try
            End If

            ' Huidige default font teruggeven:
            Return AppearanceObject.DefaultFont
        End Get

        ' Setter:
        Set(ByVal value As Font)
            ' Alleen in ontwerptijd:
            If Me.DesignMode Then
                ' Unlike the getter, a successful read here sets all four defaults to the stored
                ' font.
                Try
                    ' Font uit settings lezen:
                    Dim sFont As Font = CType(My.Settings("DefaultFont"), Font)

                    ' Instellen:
                    AppearanceObject.DefaultFont = sFont
                    AppearanceObject.DefaultMenuFont = sFont
                    WindowsFormsSettings.DefaultFont = sFont
                    WindowsFormsSettings.DefaultMenuFont = sFont
                Catch ex As Exception
                    ' Fout? Dan defaultFont maken en toewijzen:
                    Dim defFont As Font = New Font("Tahoma", 9.75F)
                    AppearanceObject.DefaultFont = defFont
                    AppearanceObject.DefaultMenuFont = defFont
                    WindowsFormsSettings.DefaultFont = defFont
                    WindowsFormsSettings.DefaultMenuFont = defFont
                End Try
            End If
        End Set
    End Property
End Class
