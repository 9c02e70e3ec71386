' Extends the DevExpress text-edit repository item with numeric limits and formatting driven by an
' EcGlobals display-format enum. Changing MaxLength, MaxDecimals, MinValue, MaxValue,
' DisplayFormat or FilterString rebuilds both the display format and the edit format through
' EcGlobals.SetRegularExpression. A reset flag is passed when DisplayFormat or FilterString goes
' back to its empty setting. UseMinMax, MinValue and MaxValue also feed an EditValueChanging
' handler, which rejects numeric values outside the range for the numeric display formats.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Mask

Namespace EasyControls
<ToolboxItem(True), ToolboxBitmapAttribute(GetType(RepositoryItemTextEdit))>
  Public Class RepositoryTextEdit : Inherits DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

#Region "Constants"

    Private Const C_MinValue As String = "0"
    Private Const C_MaxValue As String = "0"
    Private Const C_UseMinMax As String = "False"
    Private Const C_MaxLength As String = "0"
    Private Const C_MaxDecimals As String = "2"
    Private Const C_DisplayFormat As String = "Geen"
    Private Const C_FilterString As String = ""

#End Region

#Region "Member Variables"

    Private m_mandatoryField As Boolean
    Private m_minValue As Double
    Private m_maxValue As Double
    Private m_useMinMax As Boolean
    ''' <summary>
    ''' Starts at 2, read from the same constant as the DefaultValue attribute.
    ''' </summary>
    Private m_maxDecimals As Integer = CInt(C_MaxDecimals)
    Private m_displayFormat As EcGlobals.EcDisplayFormat
    Private m_filterstring As String = ""

#End Region

#Region "Constructor"

    Public Sub New()
      MyBase.New

    End Sub

#End Region

#Region "Properties"

    Public Overridable ReadOnly Property IsEditor() As Boolean
      Get
        Return True
      End Get
    End Property

    ''' <summary>
    ''' Minimum waarde van de textEdit
    ''' </summary>
    <ParenthesizePropertyName(True), DefaultValue(GetType(Double), C_MinValue)>
    Public Property MinValue() As Double
      Get
        Return m_minValue
      End Get
      Set(ByVal value As Double)
        m_minValue = value
        SetRegularExpression()
      End Set
    End Property

    ''' <summary>
    ''' Maximum waarde van de textEdit
    ''' </summary>
    <ParenthesizePropertyName(True), DefaultValue(GetType(Double), C_MaxValue)>
    Public Property MaxValue() As Double
      Get
        Return m_maxValue
      End Get
      Set(ByVal value As Double)
        m_maxValue = value
        SetRegularExpression()
      End Set
    End Property

    ''' <summary>
    ''' Geeft aan of we gebruik wensen te maken van de minimum en de maximum waarde.
    ''' </summary>
    <ParenthesizePropertyName(True), DefaultValue(GetType(Boolean), C_UseMinMax)>
    Public Property UseMinMax() As Boolean
      Get
        Return m_useMinMax
      End Get
      Set(ByVal value As Boolean)
        ' Does not rebuild the formats; only the EditValueChanging handler reads this flag.
        m_useMinMax = value
      End Set
    End Property

    <ParenthesizePropertyName(True), DefaultValue(GetType(Integer), C_MaxLength)>
    Public Shadows Property MaxLength() As Integer
      Get
        Return MyBase.Properties.MaxLength
      End Get
      Set(ByVal value As Integer)
        ' The length is stored in the base Properties.MaxLength, and the formats are rebuilt so
        ' they can use the new length.
        MyBase.Properties.MaxLength = value
        SetRegularExpression()
      End Set
    End Property

    <ParenthesizePropertyName(True), DefaultValue(GetType(Integer), C_MaxDecimals)>
    Public Property MaxDecimals() As Integer
      Get
        Return m_maxDecimals
      End Get
      Set(ByVal value As Integer)
        m_maxDecimals = value
        SetRegularExpression()
      End Set
    End Property

    <ParenthesizePropertyName(True), DefaultValue(GetType(EcGlobals.EcDisplayFormat), C_DisplayFormat)>
    Public Property DisplayFormat() As EcGlobals.EcDisplayFormat
      Get
        Return m_displayFormat
      End Get
      Set(ByVal value As EcGlobals.EcDisplayFormat)
        'First option = formatstring.custom
        MyBase.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        MyBase.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom


        ' Going from any other format back to Geen passes True so the earlier expression is
        ' cleared; every other change rebuilds without clearing.
        If Not m_displayFormat = EcGlobals.EcDisplayFormat.Geen AndAlso EcGlobals.EcDisplayFormat.Geen = value Then
          m_displayFormat = value
          SetRegularExpression(True)
        Else
          m_displayFormat = value
          SetRegularExpression()
        End If
      End Set
    End Property

    ''' <summary>
    ''' DisplayFormat here returns the EcGlobals enum, so this is the way to reach the base
    ''' FormatInfo.
    ''' </summary>
    Public ReadOnly Property InternalDisplayFormat() As DevExpress.Utils.FormatInfo
      Get
        Return MyBase.DisplayFormat
      End Get
    End Property

    <ParenthesizePropertyName(True), DefaultValue(GetType(String), C_FilterString)>
    Public Property FilterString() As String
      Get
        Return m_filterstring
      End Get
      Set(ByVal value As String)

        ' Like DisplayFormat: going from a non-empty filter to an empty one passes True so the
        ' expression is cleared; any other change just rebuilds.
        If Not (m_filterstring = C_FilterString) AndAlso value = C_FilterString Then
          m_filterstring = value
          SetRegularExpression(True)
        Else
          m_filterstring = value
          SetRegularExpression()
        End If
      End Set
    End Property
#End Region

#Region "Methods"

    Private Sub SetRegularExpression(Optional ByVal clearRegularExpression As Boolean = False)
      ' The same settings are applied twice, once to the display format and once to the edit
      ' format, so the shown text and the edited text follow the same rules.
      EcGlobals.SetRegularExpression(m_displayFormat, MaxLength, MaxDecimals, Mask, MyBase.DisplayFormat, m_filterstring, clearRegularExpression)
      EcGlobals.SetRegularExpression(m_displayFormat, MaxLength, MaxDecimals, Mask, EditFormat, m_filterstring, clearRegularExpression)
    End Sub

    ''' <summary>
    ''' The check applies only to the Aantal, Bedrag, Ratio and Percentage formats. DBNull, empty
    ''' and non-numeric values pass without a check. The bounds are inclusive: with MinValue 0 and
    ''' MaxValue 100, 100 is accepted and 150 is cancelled. With both limits left at 0 and UseMinMax
    ''' on, only 0 is accepted.
    ''' </summary>
    Private Sub RepositoryTextEdit_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles MyBase.EditValueChanging
      Select Case DisplayFormat
        Case EcGlobals.EcDisplayFormat.Aantal, EcGlobals.EcDisplayFormat.Bedrag, EcGlobals.EcDisplayFormat.Ratio, EcGlobals.EcDisplayFormat.Percentage

          If UseMinMax AndAlso Not DBNull.Value.Equals(e.NewValue) AndAlso Not String.IsNullOrEmpty(e.NewValue) AndAlso IsNumeric(e.NewValue) Then

            If e.NewValue < MinValue Then
              e.Cancel = True
            ElseIf e.NewValue > MaxValue Then
              e.Cancel = True
            End If

          End If

      End Select
    End Sub

#End Region

  End Class
End Namespace
