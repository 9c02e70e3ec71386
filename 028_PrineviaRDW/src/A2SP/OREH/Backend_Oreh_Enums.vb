Imports System.Xml.Serialization

Namespace A2SP.OREH

End Namespace
