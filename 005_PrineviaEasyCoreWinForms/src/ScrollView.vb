''' <summary>
''' Internal class with no members, so it holds no state or behaviour.
''' </summary>
Friend Class ScrollView
End Class
