Imports System.Xml.Serialization

Namespace A2SP.ORAD
End Namespace
