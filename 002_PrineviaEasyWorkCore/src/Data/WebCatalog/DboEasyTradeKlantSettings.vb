Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports Prinevia.Generic
Imports Prinevia.QuickORM
Imports Prinevia.QuickORM.Legacy

Namespace Data.WebCatalog

    ''' <summary>
    ''' Active-record mapping of the EasyTradeKlantSettings table, a key/value store of text
    ''' settings per EasyTradeKlantID. The typed getters all build on GetEasyTradeKlantSetting and
    ''' fall back to a default when the setting row is absent.
    ''' </summary>
    <Serializable()> _
    <IxnotiaTableMapping("EasyTradeKlantSettings")> _
    Public Class DboEasyTradeKlantSettings
        Inherits IxnotiaActiveRecord(Of DboEasyTradeKlantSettings)

        Public Sub New()

        End Sub

#Region "Class Properties"


        Private m_EasyTradeKlantID As Integer
        ''' <summary>
        ''' First half of the composite key. Settings are scoped per EasyTradeKlantID.
        ''' </summary>
        <IxnotiaKeyMapping("EasyTradeKlantID")> Public Property EasyTradeKlantID() As Integer
            Get
                Return Me.m_EasyTradeKlantID
            End Get
            Set(ByVal value As Integer)
                Me.m_EasyTradeKlantID = value
            End Set
        End Property


        Private m_setting As String
        ''' <summary>
        ''' Second half of the composite key, so each setting name occurs at most once per
        ''' EasyTradeKlantID in this mapping.
        ''' </summary>
        <IxnotiaKeyMapping("Setting")> Public Property Setting() As String
            Get
                Return Me.m_setting
            End Get
            Set(ByVal value As String)
                Me.m_setting = value
            End Set
        End Property


        Private m_value As String
        ''' <summary>
        ''' The value is always stored as text. The numeric and boolean getters convert it on every
        ''' read.
        ''' </summary>
        <IxnotiaFieldMapping("Value", SqlDbType.NVarChar)> Public Property Value() As String
            Get
                Return Me.m_value
            End Get
            Set(ByVal value As String)
                Me.m_value = value
            End Set
        End Property


#End Region

#Region "Class Methods"


        ''' <summary>
        ''' Runs the lookup procedure with the id and setting name and maps the result. With no
        ''' match it returns Nothing; otherwise it returns the first mapped row.
        ''' </summary>
        Public Shared Function GetEasyTradeKlantSetting(connectionString As String, EasyTradeKlantID As Integer, setting As String) As DboEasyTradeKlantSettings

            Dim sc As New ExtSqlCommand("GetEasyTradeKlantSetting", True) With {
                    .ConnectionString = connectionString
                }
            sc.AddSqlParameter("@EasyTradeKlantID", EasyTradeKlantID)
            sc.AddSqlParameter("@setting", setting)

            Dim au() As DboEasyTradeKlantSettings = New BriroZoContext(connectionString).GetFromExtSqlCommand(Of DboEasyTradeKlantSettings)(sc)
            Dim cnt As Integer = au.Count
            If cnt = 0 Then Return Nothing
            Return au(0)

        End Function


        ''' <summary>
        ''' A missing setting yields String.Empty. An existing one returns its Value as stored.
        ''' </summary>
        Public Shared Function GetEasyTradeKlantSettingValue(connectionString As String, EasyTradeKlantID As Integer, setting As String) As String

            Dim oSet As DboEasyTradeKlantSettings = GetEasyTradeKlantSetting(connectionString, EasyTradeKlantID, setting)
            If oSet IsNot Nothing Then
                Return oSet.Value
            End If
            Return String.Empty

        End Function

        ''' <summary>
        ''' A missing setting yields 0. An existing one goes through Integer.Parse: "12" gives 12,
        ''' while text that is not a whole number, such as "" or "1.5", raises an exception instead
        ''' of falling back to 0.
        ''' </summary>
        Public Shared Function GetEasyTradeKlantSettingNumericValue(connectionString As String, EasyTradeKlantID As Integer, setting As String) As Integer

            Dim oSet As DboEasyTradeKlantSettings = GetEasyTradeKlantSetting(connectionString, EasyTradeKlantID, setting)
            If oSet IsNot Nothing Then
                Return Integer.Parse(oSet.Value)
            End If
            Return 0

        End Function

        ''' <summary>
        ''' A missing setting yields False. An existing value is converted by the String2Boolean
        ''' extension from Prinevia.Generic.
        ''' </summary>
        Public Shared Function GetEasyTradeKlantSettingBooleanValue(connectionString As String, EasyTradeKlantID As Integer, setting As String) As Boolean

            Dim oSet As DboEasyTradeKlantSettings = GetEasyTradeKlantSetting(connectionString, EasyTradeKlantID, setting)
            If oSet IsNot Nothing Then
                Return oSet.Value.String2Boolean
            End If
            Return False

        End Function

#End Region

    End Class

End Namespace
