' Reads article images and named images from SQL Server as bitmaps, resizes bitmaps, and stores an
' image file against an article. An article without its own image falls back to the image named
' "LOGO". Returned bitmaps are copies detached from the database stream. ResizeImage disposes its
' input whenever it produces a new bitmap.
Imports Prinevia.QuickORM
Imports System.IO
Imports System.Data.SqlClient

Public Class EwImageManager

    ' Haalt de artikel niveau afbeelding (of LOGO)
    Public Shared Function GetAfbeeldingenBitmapByNaam(ByVal connString As String, ByVal naam As String) As Drawing.Bitmap

        ' Only the first row is read; a name with no row gives Nothing.
        Using cn As New SqlConnection(connString)
            Dim cmd As New SqlCommand(My.Resources.EwImageManagerSQL.GetAfbeeldingByNaam, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add(New SqlParameter("@naam", naam))
            cn.Open()
            Dim DR As SqlDataReader = cmd.ExecuteReader
            If DR.HasRows Then
                Dim bm As Drawing.Bitmap
                DR.Read()
                ' A GDI+ Bitmap keeps reading the stream it was created from, so the image is
                ' copied into a new Bitmap before the MemoryStream is disposed.
                Using ms As New IO.MemoryStream(DirectCast(DR("afb_Afbeelding"), Byte()))
                    Using tmp As New Drawing.Bitmap(ms)
                        bm = New Drawing.Bitmap(tmp)
                    End Using
                End Using
                DR.Close()
                cn.Close()
                Return bm
            End If
        End Using
        Return Nothing

    End Function

    ''' <summary>
    ''' Same read as GetAfbeeldingenBitmapByNaam on the article image column. With no article row
    ''' the LOGO lookup runs inside the outer Using, opening a second connection while the first is
    ''' still open, and may return Nothing.
    ''' </summary>
    Public Shared Function GetArtikelAfbeeldingBitmap(ByVal connString As String, ByVal internArtikelNr As Integer) As Drawing.Bitmap

        Using cn As New SqlConnection(connString)
            Dim cmd As New SqlCommand(My.Resources.EwImageManagerSQL.GetArtikelAfbeelding, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add(New SqlParameter("@internartikelnr", internArtikelNr))
            cn.Open()
            Dim DR As SqlDataReader = cmd.ExecuteReader
            If DR.HasRows Then
                Dim bm As Drawing.Bitmap
                DR.Read()
                Using ms As New IO.MemoryStream(DirectCast(DR("artafb_Afbeelding"), Byte()))
                    Using tmp As New Drawing.Bitmap(ms)
                        bm = New Drawing.Bitmap(tmp)
                    End Using
                End Using
                DR.Close()
                cn.Close()
                Return bm
            Else
                ' Default bedrijfslogo
                Dim bm As Drawing.Bitmap = GetAfbeeldingenBitmapByNaam(connString, "LOGO")
                Return bm
            End If
        End Using

    End Function

    ''' <summary>
    ''' Returns bm itself when it already has the requested size or when neither size is positive;
    ''' otherwise returns a new bitmap and disposes bm, so the caller must only use the returned
    ''' bitmap.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal bm As Drawing.Bitmap, ByVal breedte As Double, ByVal hoogte As Double, Optional ByVal bKeepAspect As Boolean = True) As Drawing.Bitmap

        If bm.Width = breedte And bm.Height = hoogte Then
            Return bm
        End If

        ' Bepaal nieuwe correcte afmetingen
        If breedte > 0 And hoogte > 0 Then
            ' Scaling by the larger ratio fits the image inside the box: 400x200 into 100x100
            ' gives percW 4 and percH 2, so the result is 100x50. With bKeepAspect False the box
            ' size is used as given.
            If bKeepAspect Then
                Dim percW As Double = bm.Width / breedte
                Dim percH As Double = bm.Height / hoogte
                If percW > percH Then
                    breedte = bm.Width / percW
                    hoogte = bm.Height / percW
                Else
                    breedte = bm.Width / percH
                    hoogte = bm.Height / percH
                End If
            End If
        ElseIf breedte > 0 Then
            ' Enkel breedte wordt vastgelegd
            Dim percW As Double = bm.Width / breedte
            ' Only the width is given, so height follows the same ratio: 400x200 with breedte 100
            ' gives percW 4 and 100x50.
            breedte = bm.Width / percW
            hoogte = bm.Height / percW
        ElseIf hoogte > 0 Then
            ' Enkel hoogte wordt vastgelegd
            Dim percH As Double = bm.Height / hoogte
            breedte = bm.Width / percH
            hoogte = bm.Height / percH
        End If

        ' Nieuwe afbeelding genereren
        If breedte > 0 And hoogte > 0 Then
            ' CInt rounds to the nearest integer, halves to even, so fractional sizes from the
            ' ratio are rounded here.
            Dim newBm As New Drawing.Bitmap(CInt(breedte), CInt(hoogte))
            Using gr As Drawing.Graphics = Drawing.Graphics.FromImage(newBm)
                gr.InterpolationMode = Drawing.Drawing2D.InterpolationMode.High
                gr.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
                Dim rct As New Drawing.Rectangle(0, 0, CInt(breedte), CInt(hoogte))
                gr.DrawImage(bm, rct)
            End Using
            bm.Dispose()
            Return newBm
        End If

        Return bm

    End Function

    Public Shared Function SaveArtikelImageToDbByArtikelNr(connString As String, artikelNr As String, imagePath As String) As Boolean

        Dim optJpgData As Byte() = Nothing

        ' The whole file is read into memory; Convert.ToInt32 throws for a length above
        ' Int32.MaxValue.
        Using fs As New FileStream(imagePath, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fs)
            optJpgData = br.ReadBytes(Convert.ToInt32(fs.Length))
            br.Close()
            fs.Close()
        End Using

        If Not optJpgData Is Nothing Then
            ' opslag
            Dim internArtikelNr As Integer = EwAlgemeen.GetInternArtikelnr(connString, artikelNr)
            If internArtikelNr > 0 Then
                Dim cmd As New ExtSqlCommand(My.Resources.EwImageManagerSQL.SaveArtikelImage, False, connString)
                cmd.AddSqlParameter("@internartikelnr", internArtikelNr)
                ' The file bytes are stored unchanged in an Image-typed parameter, without
                ' decoding.
                cmd.AddSqlParameter("@afbeelding", SqlDbType.Image, optJpgData.Length, optJpgData)
                cmd.ExecuteNonQuery()
            End If
        End If

        Return True

    End Function


End Class
