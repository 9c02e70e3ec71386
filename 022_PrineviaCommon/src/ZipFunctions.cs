/*
 * GZip helpers that compress strings, byte arrays and DataSet XML and restore them, plus decoding
 * a compressed image into a Bitmap. Text is UTF-8 in both directions. Every decompressor reads its
 * GZipStream through ExtractBytesFromStream, using the compressed length as the block size.
 * CompressDataset, DecompressDataset and DecompressBitmap return null on any failure; the other
 * methods have no handler of their own.
 */
using System;
using System.IO;
using System.Text;
using System.IO.Compression;
using System.Data;
using System.Diagnostics;

namespace Prinevia.Common 
{
	public class ZipFunctions 
	{
		
        public static byte[] CompressDataset(DataSet ds)
		{

			// GetXml writes data without a schema, so DecompressDataset's ReadXml has to infer the
			// tables and columns.
			string data = ds.GetXml();
			byte[] input = System.Text.Encoding.UTF8.GetBytes(data);

			try 
			{
				MemoryStream ms = new MemoryStream();
				Stream cs = null;
				// leaveOpen true keeps ms readable after Close, which is needed because the GZip
				// footer is written only when the stream is closed.
				cs = new GZipStream(ms, CompressionMode.Compress, true);
				cs.Write(input, 0, input.Length);
				cs.Close();

				// Rewinds to the start so the whole compressed buffer is copied into b.
				ms.Position = 0;
				byte[] b = new byte[ms.Length];
				ms.Read(b, 0, (int)ms.Length);

				return b;

			} 
			catch 
			{
				return null;
			}
		}

        public static byte[] CompressString(string data)
        {
            System.Text.UTF8Encoding enc = new System.Text.UTF8Encoding();
            return CompressByteArray(enc.GetBytes(data));
        }

        public static string DecompressString(byte[] data)
        {
            MemoryStream ms = new MemoryStream(data);
            Stream cs = null;
            System.Text.UTF8Encoding enc = new System.Text.UTF8Encoding();

            cs = new GZipStream(ms, CompressionMode.Decompress);
            // data.Length, the compressed size, serves as the read block size.
            return enc.GetString(ExtractBytesFromStream(cs, data.Length));
        }

        public static byte[] CompressByteArray(byte[] bytes)
        {
            MemoryStream ms = new MemoryStream();
            Stream cs = null;
            cs = new GZipStream(ms, CompressionMode.Compress, true);
            cs.Write(bytes, 0, bytes.Length);
            cs.Close();

            ms.Position = 0;
            byte[] b = new byte[ms.Length];
            ms.Read(b, 0, (int)ms.Length);

            return b;
        }

        public static byte[] DecompressByteArray(byte[] data)
        {
            MemoryStream ms = new MemoryStream(data);
            Stream cs = null;

            cs = new GZipStream(ms, CompressionMode.Decompress);

            return ExtractBytesFromStream(cs, data.Length);
        }

        public static DataSet DecompressDataset(byte[] data)
        {
            try
            {
                DataSet ds = new DataSet();
                MemoryStream ms = new MemoryStream(data);
                Stream cs = null;
                cs = new GZipStream(ms, CompressionMode.Decompress);

                byte[] b = null;
                b = ExtractBytesFromStream(cs, data.Length);

                ds.ReadXml(new StringReader(System.Text.Encoding.UTF8.GetString(b)));
                return ds;

            }
            catch
            {
                return null;
            }
        }

        public static System.Drawing.Bitmap DecompressBitmap(byte[] data)
        {
            try
            {
                System.Drawing.Bitmap bmp = null;

                // Prepareer om te decompresssen
                MemoryStream ms = new MemoryStream(data);
                Stream cs = null;
                cs = new GZipStream(ms, CompressionMode.Decompress);

                byte[] b = null;
                b = ExtractBytesFromStream(cs, data.Length);
                // new Bitmap copies the decoded image, so the result no longer depends on the
                // MemoryStream that Image.FromStream read from.
                bmp = new System.Drawing.Bitmap(System.Drawing.Image.FromStream(new MemoryStream(b)));

                return bmp;
            }
            catch (Exception ex)
            {
                // Only the exception message is traced before null is returned.
                Trace.TraceError(ex.Message);
                return null;
            }
        }

        /// <summary>
        /// Before each Read, grows output to totalSize + dataBlock + 1 bytes and reads up to
        /// dataBlock bytes at totalSize. It stops on a zero-byte read and trims to totalSize. E.g.
        /// 25 decompressed bytes with dataBlock 10 arrive as 10, 10, 5 and then 0, and 25 bytes are
        /// returned. A dataBlock of 0 gives an empty array at once, and any exception gives null.
        /// </summary>
        public static byte[] ExtractBytesFromStream(Stream stream, int dataBlock)
        {

            byte[] output = null;

            int totalSize = 0;

            try
            {
                while (true)
                {
                    Array.Resize<byte>(ref output, totalSize + dataBlock + 1);

                    int readSize = stream.Read(output, totalSize, dataBlock);

                    // We're done when we get 0 bytes back
                    if (readSize == 0)
                    {
                        break;
                    }
                    // Track how much data we've totally read
                    totalSize += readSize;
                }
                Array.Resize<byte>(ref output, totalSize);

                return output;
            }
            catch 
            {
                return null;
            }

        }

    }
}
