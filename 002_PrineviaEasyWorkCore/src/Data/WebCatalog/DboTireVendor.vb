Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports Prinevia.QuickORM
Imports Prinevia.QuickORM.Legacy


Namespace Data.WebCatalog

    ''' <summary>
    ''' Active-record mapping of the TireVendors table, pairing a vendor code with a vendor name
    ''' under an integer id key.
    ''' </summary>
    <Serializable()> _
    <IxnotiaTableMapping("TireVendors")> _
    Public Class DboTireVendor
        Inherits IxnotiaActiveRecord(Of DboTireVendor)

        Public Sub New()

        End Sub

#Region "Class Properties"


        Private m_id As Integer
        <IxnotiaKeyMapping("id")> Public Property id() As Integer
            Get
                Return Me.m_id
            End Get
            Set(ByVal value As Integer)
                Me.m_id = value
            End Set
        End Property


        Private m_vendorCode As String
        ''' <summary>
        ''' The code looked up by GetTireVendorByVendorCode.
        ''' </summary>
        <IxnotiaFieldMapping("VendorCode", SqlDbType.NVarChar)> Public Property VendorCode() As String
            Get
                Return Me.m_vendorCode
            End Get
            Set(ByVal value As String)
                Me.m_vendorCode = value
            End Set
        End Property


        Private m_vendorName As String
        <IxnotiaFieldMapping("VendorName", SqlDbType.NVarChar)> Public Property VendorName() As String
            Get
                Return Me.m_vendorName
            End Get
            Set(ByVal value As String)
                Me.m_vendorName = value
            End Set
        End Property


#End Region

#Region "Class Methods"


        Public Shared Function GetTireVendorByVendorCode(connectionString As String, vendorCode As String) As String

            Dim sc As New ExtSqlCommand("GetTireVendorByVendorCode", True)
            sc.ConnectionString = connectionString
            sc.AddSqlParameter("@vendor", vendorCode)

            Dim au() As DboTireVendor = New BriroZoContext(connectionString).GetFromExtSqlCommand(Of DboTireVendor)(sc)
            Dim cnt As Integer = au.Count
            If cnt = 0 Then Return String.Empty
            Return au(0).VendorName.ToString

        End Function


#End Region

    End Class

End Namespace
