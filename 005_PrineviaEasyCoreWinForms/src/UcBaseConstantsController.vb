Imports System.ComponentModel
Imports DevExpress.XtraBars.Docking.Helpers

<ToolboxBitmap(GetType(DevExpress.XtraGrid.Blending.XtraGridBlending))>
Public Class UcBaseConstantsController
    Inherits System.ComponentModel.Component

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            ' Registering lets the owning container dispose this component along with itself.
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
        ' Finally makes the base dispose run even if disposing the child components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    ''' <summary>
    ''' Shared, so every instance and derived controller sees one value; Nothing until assigned.
    ''' </summary>
    Private Shared m_connectionString As String
    Public Shared Property ConnectionString As String
        Set(value As String)
            m_connectionString = value
        End Set
        Get
            Return m_connectionString
        End Get
    End Property
    ''' <summary>
    ''' Also shared; every instance reads the same constants table name.
    ''' </summary>
    Private Shared m_tableName As String
    Public Shared Property ConstantsTableName As String
        Set(value As String)
            m_tableName = value
        End Set
        Get
            Return m_tableName
        End Get
    End Property

    ''' <summary>
    ''' Does nothing here; derived controllers override it to prepare a control.
    ''' </summary>
    Public Overridable Sub SetupControl(control As System.Windows.Forms.Control)
    End Sub

End Class
