' Event data that carries arbitrary values under string keys in a Hashtable. Typed getters fall
' back to Nothing or 0 for missing keys, and SetValue adds or overwrites.
Imports System.Text

Public Class KeyValueEventArgs
    Inherits EventArgs

    Dim m_HashTable As New Hashtable

    Function GetValue(ByVal key As String) As Object
        If m_HashTable.ContainsKey(key) = False Then
            GetValue = Nothing
        Else
            GetValue = m_HashTable.Item(key)
        End If
    End Function

    Function GetInt(ByVal key As String) As Integer
        Dim value = GetValue(key)
        If value Is Nothing Then
            ' A missing key and a stored Nothing both give 0, the same as a stored 0.
            GetInt = 0
        Else
            ' CInt converts "12" to 12 but throws for text such as "abc".
            GetInt = CInt(value)
        End If
    End Function

    Function GetString(ByVal key As String) As String
        Dim value = GetValue(key)
        If value Is Nothing Then
            GetString = Nothing
        Else
            GetString = value.ToString()
        End If
    End Function

    Sub SetValue(ByVal key As String, ByVal value As Object)
        If m_HashTable.ContainsKey(key) = True Then
            ' Overwrites in place, so each key appears once.
            m_HashTable.Item(key) = value
        Else
            m_HashTable.Add(key, value)
        End If
    End Sub

    Public Overrides Function ToString() As String
        Dim builder As New StringBuilder()
        ' Output follows Hashtable enumeration order, not insertion order.
        For Each key In m_HashTable.Keys()
            If (TypeOf key Is String) Then
                builder.AppendLine(String.Format("{0} : {1}", key, m_HashTable.Item(key)))
            End If
        Next
        Return builder.ToString()
    End Function
End Class
