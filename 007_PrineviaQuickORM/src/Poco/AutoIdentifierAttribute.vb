' Marker attribute; ColumnInfo sets IsAutoIdentifier for properties carrying it.
Namespace Poco
<AttributeUsage(AttributeTargets.Property)> _
Public Class AutoIdentifierAttribute
    Inherits Attribute
End Class
End Namespace
