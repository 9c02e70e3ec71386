''' <summary>
''' One attachment: a file name and its content, sent as a System.Net.Mail attachment.
''' </summary>
Public Class IxnotiaEasyMailAttachment

    Public Property FileName As String
    Public Property FileBytes As Byte()

    ''' <summary>
    ''' Only the name is checked. FileBytes may still be Nothing.
    ''' </summary>
    Public ReadOnly Property IsValid As Boolean
        Get
            Return Not String.IsNullOrEmpty(FileName)
        End Get
    End Property

    Public Function ToAttachment() As System.Net.Mail.Attachment
        Return New System.Net.Mail.Attachment(New IO.MemoryStream(FileBytes), FileName)
    End Function

End Class
