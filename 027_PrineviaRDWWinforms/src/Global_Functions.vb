Imports System.IO

Module Global_Functions


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Schrijft de bytecode uit de parameter naar een bestand
    ''' </summary>
    ''' <param name="data">Bytecode</param>
    ''' <param name="filename">Bestandsnaam (incl. pad)</param>
    ''' <returns>True/False</returns>
    ''' --------------------------------------------------------------------------------
    Public Function ByteArrayToFile(ByRef data As Byte(), ByVal filename As [String]) As Boolean
        Dim retVal As Boolean = True
        Try
            ' FileMode.Create overwrites an existing file of the same name.
            Using stream As New FileStream(filename, FileMode.Create)
                stream.Write(data, 0, data.Length)
                stream.Close()
            End Using
        Catch ex As System.Exception
            ' Any failure, including Nothing for data or an unwritable path, is reported only as
            ' False.
            retVal = False
        End Try
        Return retVal
    End Function


End Module
