/*
 * Typed getters for DataRow columns. Each getter rejects a null row first, then checks the column
 * for database NULL and returns a default in that case. Otherwise it unboxes the stored value
 * straight to the requested type. GetImage additionally turns stored bytes into a GDI+ image.
 */
using System;
using System.Data;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace Prinevia.Common.Extensions
{
    public static class DataRowFunctions
    {
        /// <summary>
        /// No NULL check here, so a DBNull value fails the unboxing cast with InvalidCastException;
        /// use the overload with a default or GetNullableDateTime for nullable columns.
        /// </summary>
        public static DateTime GetDateTime(this DataRow dr, string columnName)
        {
            // A null row raises an ArgumentException without a message, rather than an
            // ArgumentNullException; every getter in this class behaves the same way.
            if (dr == null)
                throw new ArgumentException();

            return (DateTime)dr[columnName];
        }

        public static DateTime GetDateTime(this DataRow dr, string columnName, DateTime defaultValue)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
                return defaultValue;
            else
                return (DateTime)dr[columnName];
        }

        public static DateTime? GetNullableDateTime(this DataRow dr, string columnName)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
                return null;
            else
                return (DateTime)dr[columnName];
        }

        /// <summary>
        /// The cast is an unboxing cast, so the column must really hold a decimal; an int column
        /// with value 5 throws InvalidCastException instead of returning 5.
        /// </summary>
        public static decimal GetDecimal(this DataRow dr, string columnName, decimal defaultValue = 0)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
                return defaultValue;
            else
                return (decimal)dr[columnName];
        }

        public static int GetInt(this DataRow dr, string columnName, int defaultValue = 0)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
                return defaultValue;
            else
                return (int)dr[columnName];
        }

        public static string GetString(this DataRow dr, string columnName, String defaultValue = null)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
                return defaultValue;
            else
                return (String)dr[columnName];
        }

        public static bool GetBool(this DataRow dr, string columnName, bool defaultValue = false)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
                return defaultValue;
            else
                return (Boolean)dr[columnName];
        }

        public static byte GetByte(this DataRow dr, string columnName, byte defaultValue = 0)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
                return defaultValue;
            else
                return (byte)dr[columnName];
        }

        /// <summary>
        /// A NULL column gives an empty array rather than null, so callers cannot tell NULL apart
        /// from a stored zero-length value.
        /// </summary>
        public static byte[] GetByteArray(this DataRow dr, string columnName)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
            {
                return Array.Empty<byte>();
            }
            else
                return (byte[])dr[columnName];
        }

        /// <summary>
        /// NULL maps to Guid.Empty, which matches what the other overload gives when it is passed
        /// Guid.Empty as the default.
        /// </summary>
        public static Guid GetGuid(this DataRow dr, string columnName)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
                return Guid.Empty;
            else
                return (Guid)dr[columnName];
        }

        public static Guid GetGuid(this DataRow dr, string columnName, Guid defaultValue)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
                return defaultValue;
            else
                return (Guid)dr[columnName];
        }

        /// <summary>
        /// A NULL column returns defaultValue, which is null unless one is passed. Bytes that GDI+
        /// cannot read as an image make Image.FromStream throw ArgumentException.
        /// </summary>
        public static Image GetImage(this DataRow dr, string columnName, Image defaultValue = null)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
                return defaultValue;
            else
            {
                byte[] byteArray = (byte[])dr[columnName];
                // With validation off, GDI+ may read the stream lazily, so the stream is left
                // open for the lifetime of the image.
                MemoryStream ms = new MemoryStream(byteArray);
                return Image.FromStream(ms, false);
            }
        }

        /// <summary>
        /// The column must hold a boxed Int16 (smallint); an int column throws InvalidCastException
        /// even when the value fits in a short.
        /// </summary>
        public static short GetShort(this DataRow dr, string columnName, short defaultValue = 0)
        {
            if (dr == null)
                throw new ArgumentException();

            if (dr.IsNull(columnName))
                return defaultValue;
            else
                return (short)dr[columnName];
        }
    }
}
