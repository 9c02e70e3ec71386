Imports System.Security.Cryptography
Imports System.Web

''' <summary>
''' TripleDES with a 24-character key and an 8-character IV; the cipher bytes travel as
''' one character per byte, URL-encoded.
''' </summary>
Public Class Encryptor
    ''' <summary>
    ''' Key and IV take one byte per character, so their lengths in characters are their lengths in
    ''' bytes, and TripleDES rejects keys and IVs of the wrong size when the transform is created.
    ''' </summary>
    Private ReadOnly m_key As Byte()
    Private ReadOnly m_iv As Byte()

    Public Sub New(key As String, iv As String)
        m_key = GetBytes(key)
        m_iv = GetBytes(iv)
    End Sub

    Public Function EncryptToUrl(plainText As String) As String
        Dim input As Byte() = Text.Encoding.UTF8.GetBytes(plainText)
        Dim output As Byte() = New TripleDESCryptoServiceProvider().CreateEncryptor(m_key, m_iv).TransformFinalBlock(input, 0, input.Length)
        ' Each cipher byte becomes a character from 0 to 255; UrlEncode writes characters above
        ' 127 as two escaped UTF-8 bytes, and DecryptFromUrl undoes both steps in reverse order.
        Return HttpUtility.UrlEncode(New String(output.Select(Function(b) ChrW(b)).ToArray()))
    End Function

    Public Function DecryptFromUrl(urlText As String) As String
        Dim input As Byte() = GetBytes(HttpUtility.UrlDecode(urlText))
        Return Text.Encoding.UTF8.GetString(New TripleDESCryptoServiceProvider().CreateDecryptor(m_key, m_iv).TransformFinalBlock(input, 0, input.Length))
    End Function

    Private Shared Function GetBytes(s As String) As Byte()
        ' CByte throws an OverflowException for any character above 255.
        Return s.Select(Function(c) CByte(AscW(c))).ToArray()
    End Function
End Class
