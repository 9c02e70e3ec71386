Imports System.Xml
Imports System.IO.Compression

Namespace EasyLib
  ''' <summary>
  ''' These are GZip helpers. Datasets travel as UTF-8-encoded XML.
  ''' </summary>
  Public Class elZip

    ''' <summary>
    ''' compress a dataset in a byte array
    ''' </summary>
    ''' <param name="ds">Dataset to compress</param>
    ''' <returns>byte array</returns>
    Public Shared Function CompressDataset(ds As DataSet) As Byte()

      'convert the dataset to a string
      Dim str As String = New XmlDataDocument(ds).InnerXml

      'convert the string to a byte array
      Dim dsoByte As Byte() = System.Text.Encoding.UTF8.GetBytes(str)

      'create a stream that's writable and put the bytes in it
      Try
        ' The GZip stream is opened with leaveOpen set, so closing it flushes the last compressed
        ' block while this stream stays readable.
        Dim sInByte As New System.IO.MemoryStream()

        'create a stream that zips the other stream
        Dim s As New GZipStream(sInByte, CompressionMode.Compress, True)

        'write the bytes to the zip stream
        s.Write(dsoByte, 0, dsoByte.Length)

        'close the zip stream
        s.Close()

        'reset the stream which is used as base for the zip stream
        sInByte.Position = 0

        'read the zipped bytes into an array
        Dim bytOutput As Byte() = New Byte(CInt(sInByte.Length - 1)) {}
        ' New Byte(n - 1) holds exactly n bytes, the full compressed size.
        sInByte.Read(bytOutput, 0, CInt(sInByte.Length))

        Return bytOutput
      Catch ex As Exception
        ' Any failure returns Nothing instead of throwing, so callers must check for it.
        Return Nothing
      End Try
    End Function

    ''' <summary>
    ''' compress a byte array
    ''' </summary>
    ''' <param name="bytes">bytes to compress</param>
    ''' <returns>byte array</returns>
    Public Shared Function CompressByteArray(bytes As Byte()) As Byte()
      'create a stream that's writable and put the bytes in it
      Dim sInByte As New System.IO.MemoryStream()

      'create a stream that zips the other stream
      Dim s As New GZipStream(sInByte, CompressionMode.Compress, True)

      'write the bytes to the zip stream
      s.Write(bytes, 0, bytes.Length)

      'close the zip stream
      s.Close()

      'reset the stream which is used as base for the zip stream
      sInByte.Position = 0

      'read the zipped bytes into an array
      Dim bytOutput As Byte() = New Byte(CInt(sInByte.Length) - 1) {}
      sInByte.Read(bytOutput, 0, CInt(sInByte.Length))

      Return bytOutput
    End Function

    ''' <summary>
    ''' decompress a byte array into a dataset
    ''' </summary>
    ''' <param name="data">zipped data stored in a byte array</param>
    ''' <returns>dataset</returns>
    Public Shared Function DecompressDataset(data As Byte()) As DataSet
      ' data.Length is only the block size for reading, not the expected result size. Nothing as
      ' input, data that is not GZip, or invalid XML all return Nothing.
      Try
        'create a dataset
        Dim ds As New DataSet()

        'get the original data from the zip stream
        Dim bytes As Byte() = ExtractBytesFromStream(New GZipStream(New System.IO.MemoryStream(data), CompressionMode.Decompress), data.Length)

        'convert the bytes to a string
        Dim xmlText As String = System.Text.Encoding.UTF8.GetString(bytes)

        'fill the dataset with the data from the string
        ds.ReadXml(New System.IO.StringReader(xmlText))

        Return ds
      Catch ex As Exception
        Return Nothing
      End Try
    End Function

    ''' <summary>
    ''' decompress a bitmap stored in a byte array
    ''' </summary>
    ''' <param name="data">zipped data stored in a byte array</param>
    ''' <returns>bitmap</returns>
    Public Shared Function DecompressBitmap(data As Byte()) As Drawing.Bitmap
      Try
        'get the original data from the zip stream
        Dim bytes As Byte() = ExtractBytesFromStream(New GZipStream(New System.IO.MemoryStream(data), CompressionMode.Decompress), data.Length)

        ' Copying into a new Bitmap makes the result independent of the MemoryStream that
        ' Image.FromStream reads from.
        Return New Drawing.Bitmap(Drawing.Image.FromStream(New System.IO.MemoryStream(bytes)))
      Catch ex As Exception
        Return Nothing
      End Try
    End Function

    ''' <summary>
    ''' This function reads the content of a specified stream
    ''' </summary>
    ''' <param name="stream">stream with data</param>
    ''' <param name="dataBlock">area to be read at once from the stream</param>
    Public Shared Function ExtractBytesFromStream(stream As System.IO.Stream, dataBlock As Integer) As Byte()
      Dim totalCount As Integer = 0

      Dim ceByte As Byte()
      Dim curByte As Integer

      Try
        ' Each pass grows the array by one block before reading. With dataBlock 100, the first
        ' pass allocates 101 slots, and after 100 bytes are read the next pass allocates 201.
        Do
          'allocate data block
          ReDim Preserve ceByte(totalCount + dataBlock)
          'read from the stream
          curByte = stream.Read(ceByte, totalCount, dataBlock)
          'until no data from stream
          If curByte = 0 Then Exit Do
          'add to the totalcount
          totalCount += curByte
        Loop

        'redim the array to the correct size
        ReDim Preserve ceByte(totalCount - 1)

        ' The ReDim above trims the array to totalCount bytes. An empty stream or a dataBlock of 0
        ' gives an empty array.
        Return ceByte
      Catch ex As Exception
        Return Nothing
      End Try
    End Function
  End Class
End Namespace
