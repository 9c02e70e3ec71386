Imports System.Runtime.Serialization

''' <summary>
''' Marks the type for data contract serialization, so only its three DataMember properties are
''' serialized.
''' </summary>
<DataContract()>
Public Class EwWerkorderArguments
    <DataMember()>
    Public Property Ordernr As Integer
    <DataMember()>
    Public Property Klantnr As Integer
    <DataMember()>
    Public Property Kenteken As String

End Class
