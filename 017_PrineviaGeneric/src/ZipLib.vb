' Converts DataSets, strings, byte arrays and bitmaps to and from GZip-compressed byte arrays held
' in memory. Compression writes through a GZipStream into a MemoryStream it leaves open, and
' decompression reads the whole GZip stream through ExtractBytesFromStream. The decompression
' methods and the compression step of CompressDataset catch every exception and return Nothing, so
' callers must check for Nothing; CompressByteArray and CompressString let exceptions propagate.
Imports System.IO.Compression
Imports System.Web
Imports System.IO
Imports System.Text
Imports System.Drawing

''' <summary>
''' Module met zip operaties
''' </summary>
Public Class ZipLib

#Region "Dataset"

    ''' <summary>
    ''' Zip het dataset formaat, geef een byte array terug
    ''' </summary>
    Public Shared Function CompressDataset(ByVal ds As DataSet) As Byte()
        Dim uncompBytes() As Byte

        ' A DataSet takes one XmlDataDocument only; the copy leaves it free for a later call.
        Dim uncompressed As String = (New System.Xml.XmlDataDocument(ds.Copy())).InnerXml
        ' UTF-8 here matches the decoding in DecompressDataset.
        uncompBytes = System.Text.Encoding.UTF8.GetBytes(uncompressed)
        Try
            Dim mstrm As System.IO.MemoryStream = New IO.MemoryStream()
            ' The third argument leaves mstrm open, so Close can flush the final GZip data and
            ' footer while the buffer stays readable afterwards.
            Dim g As New System.IO.Compression.GZipStream(mstrm, System.IO.Compression.CompressionMode.Compress, True)
            g.Write(uncompBytes, 0, uncompBytes.Length)
            g.Close()
            mstrm.Position = 0
            Dim bytes(CInt(mstrm.Length) - 1) As Byte
            mstrm.Read(bytes, 0, CInt(mstrm.Length))
            Return bytes
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function CompressString(data As String) As Byte()
        Return CompressByteArray(New UTF8Encoding().GetBytes(data))
    End Function

    Public Shared Function DecompressString(data As Byte()) As String
        Try
            Dim ms As New MemoryStream(data)
            Dim ds As Stream = Nothing
            Dim e As New UTF8Encoding()
            ds = New GZipStream(ms, CompressionMode.Decompress)
            ' The compressed length serves as the read block size; decoding as UTF-8 matches
            ' CompressString.
            Return e.GetString(ExtractBytesFromStream(ds, data.Length))

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function CompressByteArray(bytes() As Byte) As Byte()
        Dim mstrm As System.IO.MemoryStream = New System.IO.MemoryStream()
        Dim g As New System.IO.Compression.GZipStream(mstrm, System.IO.Compression.CompressionMode.Compress, True)
        g.Write(bytes, 0, bytes.Length)
        g.Close()
        ' Rewinds so the read copies the compressed bytes from the start.
        mstrm.Position = 0
        Dim compBytes(CInt(mstrm.Length) - 1) As Byte
        mstrm.Read(compBytes, 0, CInt(mstrm.Length))
        Return compBytes

    End Function

    Public Shared Function DecompressDataset(data As Byte()) As DataSet
        Try
            Dim new_ds As New DataSet()
            Dim ms As New MemoryStream(data)
            Dim unzippedBytes As Byte() = ExtractBytesFromStream(New GZipStream(ms, CompressionMode.Decompress), data.Length)
            Dim s As String = System.Text.Encoding.UTF8.GetString(unzippedBytes)

            Dim reader As System.IO.StringReader = New System.IO.StringReader(s)
            new_ds.ReadXml(reader)
            Return new_ds

        Catch ex As Exception
            Return Nothing
        End Try


    End Function

    Public Shared Function DecompressBitmap(data As Byte()) As Bitmap
        Try
            Dim unzippedBytes As Byte() = ExtractBytesFromStream(New GZipStream(New MemoryStream(data), CompressionMode.Decompress), data.Length)
            ' Copying into a new Bitmap gives an image that no longer needs the source stream,
            ' which Image.FromStream otherwise requires to stay open.
            Return New Bitmap(System.Drawing.Image.FromStream(New MemoryStream(unzippedBytes)))

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads until Read returns 0, growing the buffer by dataBlock each round and trimming it to
    ''' the bytes read at the end. Example: with dataBlock 100 and 250 decompressed bytes, reads
    ''' land at offsets 0, 100 and 200 (or more often if the stream returns shorter reads), and the
    ''' final array has 250 elements; an empty stream gives an empty array.
    ''' </summary>
    Public Shared Function ExtractBytesFromStream(stream As Stream, dataBlock As Integer) As Byte()
        Dim data As Byte() = Nothing

        Dim readBytes As Integer = 0

        Try
            While True
                ' Upper bound readBytes + dataBlock leaves room for a full block at offset
                ' readBytes.
                ReDim Preserve data(readBytes + dataBlock)
                Dim actualRead As Integer = stream.Read(data, readBytes, dataBlock)
                If actualRead = 0 Then
                    Exit While
                End If
                readBytes += actualRead
            End While
            ReDim Preserve data(readBytes - 1)
            Return data
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

#End Region

End Class
