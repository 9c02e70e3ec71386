using Prinevia.Common.Data;
using System;
using System.Collections.Generic;
using System.Data.SqlTypes;
using System.Globalization;
using System.IO;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;
using System.Web.Script.Serialization;
using System.Xml;

namespace Prinevia.Common
{
    public class ConvertFunctions
    {
        /// <summary>
        /// Round in Eigen stijl waarbij Math.Ceiling en Math.Floor onjuiste resultaten geven o.a. bij negatieve getallen
        /// </summary>
        public static double Fix(double value)
        {
            return Math.Sign(value) * Math.Truncate(Math.Abs(value));
        }

        /// <summary>
        /// Round in Eigen stijl waarbij in- en decrement wordt afgerond, zodat ".5" nooit tot een vorige of volgende "heel getal" wordt afgerond maar tot een "halve breuk" zoals 22.5,  in tegenstelling tot de default .NET Math.Round() methode die ".5" altijd rond naar een even getal.
        /// </summary>
        public static double EigenRound(double number, int numDigitsAfterDecimal = 0)
        {
            return Fix(number * Math.Pow(10, numDigitsAfterDecimal) + 0.5 * Math.Sign(number)) / Math.Pow(10, numDigitsAfterDecimal);
        }

        public static double EigenVal(object value)
        {
            if (value == null)
                return 0;

            if (System.DBNull.Value.Equals(value))
                return 0;

            string s = value.ToString();
            // Thousands separators are dropped when the decimal separator is there too: with Dutch
            // settings "1.234,56" gives 1234.56.
            if (s.Contains(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)) s = s.Replace(NumberFormatInfo.CurrentInfo.NumberGroupSeparator, "");
            s = s.Replace(",", ".");
            if (double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, out double result))
                return result;

            return 0;
        }

        public static decimal EigenValDec(object value)
        {
            if (value == null)
                return decimal.Zero;

            if (System.DBNull.Value.Equals(value))
                return decimal.Zero;

            string s = value.ToString();
            // Thousands separators are dropped when the decimal separator is there too: with Dutch
            // settings "1.234,56" gives 1234.56.
            if (s.Contains(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)) s = s.Replace(NumberFormatInfo.CurrentInfo.NumberGroupSeparator, "");
            s = s.Replace(",", ".");
            if (decimal.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, out decimal result))
                return result;

            return decimal.Zero;
        }

        public static int Val(string value)
        {
            try
            {
                return Convert.ToInt32(value);
            }
            catch
            {
            }

            return 0;
        }

        /// <summary>
        /// Null-behoudende conversie
        /// </summary>
        public static decimal? ToNullableDecimal(object o) => (o == null || o is DBNull) ? default(decimal?) : Convert.ToDecimal(o);

        /// <summary>
        /// Null-behoudende conversie
        /// </summary>
        public static byte? ToNullableByte(object o) => (o == null || o is DBNull) ? default(byte?) : Convert.ToByte(o);

        /// <summary>
        /// Null-behoudende conversie
        /// </summary>
        public static short? ToNullableShort(object o) => (o == null || o is DBNull) ? default(short?) : Convert.ToInt16(o);

        /// <summary>
        /// Converteer een objекt naar een specifiek type via omweg van json en de .NET default JavaScriptSerializer.
        /// </summary>
        public static T ConvertToFromJson<T>(object o)
        {
            if (o == null)
                return default(T);


            var ser = new JavaScriptSerializer();
            return ser.Deserialize<T>(ser.Serialize(o));
        }

        /// <summary>
        /// Clone een object. Serializable attribuut moet op o aanwezig zijn. Anders Exceptie.
        /// </summary>
        public static T Clone<T>(T o)
        {
            using (var ms = new MemoryStream())
            {
                var bf = new BinaryFormatter(null, new StreamingContext(StreamingContextStates.Clone));

                bf.Serialize(ms, o);
                ms.Seek(0, SeekOrigin.Begin);
                try
                {
                    return (T)bf.Deserialize(ms);
                }
                catch (Exception ex)
                {
                    System.Diagnostics.Trace.TraceError(ex.Message);
                    return default(T);
                }
            }
        }

        /// <summary>
        /// Convert DB Null to int
        /// </summary>
        public static int FixDBNullInt(object value, int defaultValue = 0)
        {
            if (value == null || value == DBNull.Value)
            {
                return defaultValue;
            }

            try
            {
                return Convert.ToInt32(value);
            }
            catch
            {
                return defaultValue;
            }
        }

        /// <summary>
        /// Convert DB Null to short
        /// </summary>
        public static short FixDBNullShort(object value, short defaultValue = 0)
        {
            if (value == null || value == DBNull.Value)
            {
                return defaultValue;
            }

            try
            {
                return Convert.ToInt16(value);
            }
            catch
            {
                return defaultValue;
            }
        }

        /// <summary>
        /// Convert DB Null to Long
        /// </summary>
        public static long FixDBNullLong(object value, long defaultValue = 0)
        {
            if (value == null || value == DBNull.Value)
            {
                return defaultValue;
            }

            try
            {
                return Convert.ToInt64(value);
            }
            catch
            {
                return defaultValue;
            }
        }

        /// <summary>
        /// Convert DB Null to Double
        /// </summary>
        public static double FixDBNullDouble(object value, double defaultValue = 0)
        {
            if (value == null || value == DBNull.Value)
            {
                return defaultValue;
            }

            try
            {
                return Convert.ToDouble(value);
            }
            catch
            {
                return defaultValue;
            }
        }

        /// <summary>
        /// Convert DB Null to Decimal
        /// </summary>
        public static decimal FixDBNullDecimal(object value, decimal defaultValue = 0)
        {
            if (value == null || value == DBNull.Value)
            {
                return defaultValue;
            }

            try
            {
                return Convert.ToDecimal(value);
            }
            catch
            {
                return defaultValue;
            }
        }

        /// <summary>
        /// Convert DB Null to boolean
        /// </summary>
        public static bool FixDBNullBool(object value, bool defaultValue = false)
        {
            if (value == null || value == DBNull.Value)
            {
                return defaultValue;
            }

            try
            {
                return Convert.ToBoolean(value);
            }
            catch
            {
                return defaultValue;
            }
        }

        /// <summary>
        /// Convert DB Null value to GUID
        /// </summary>
        public static Guid FixDBNullGUID(object value)
        {
            if (value == DBNull.Value)
            {
                return Guid.Empty;
            }

            try
            {
                return (Guid)value;
            }
            catch
            {
                return Guid.Empty;
            }
        }

        /// <summary>
        /// Convert DB Null value to XmlDocument
        /// </summary>
        public static XmlDocument FixDBNullXML(object value)
        {
            XmlDocument xmlDocument = new XmlDocument();

            if ((value != DBNull.Value) && (value != null))
            {
                if (value is SqlXml xml)
                {
                    try
                    {
                        XmlReader reader = xml.CreateReader();
                        reader.Read();
                        xmlDocument.LoadXml(reader.ReadOuterXml());
                    }
                    catch
                    {
                    }
                }
                else if (value is string && !string.IsNullOrEmpty(value.ToString()))
                {
                    try
                    {
                        xmlDocument.LoadXml(value.ToString());
                    }
                    catch
                    {
                    }
                }
            }

            return xmlDocument;
        }

        /// <summary>
        /// Convert DB Null value to String
        /// </summary>
        public static string FixDBNullString(object value, string defaultValue = "")
        {
            if (value == null || value == DBNull.Value)
            {
                return defaultValue;
            }

            try
            {
                return Convert.ToString(value);
            }
            catch
            {
                return defaultValue;
            }
        }

        /// <summary>
        /// Convert DB Null value to Datetime. Standaard-dag is vandaag als je het niet meegeeft.
        /// </summary>
        public static DateTime FixDBNullDateTime(object value, DateTime defaultValue = new DateTime())
        {
            if (defaultValue == new DateTime())
            { 
                defaultValue = DateTime.Now; 
            }

            if (value == null || value == DBNull.Value)
            {
                return defaultValue;
            }

            try
            {
                return Convert.ToDateTime(value);
            }
            catch
            {
                return defaultValue;
            }
        }

        /// <summary>
        /// Convert DB Null value to Datetime. Standaard-dag is vandaag als je het niet meegeeft.
        /// </summary>
        public static DateTime FixDBNullDate(object value, DateTime defaultValue = new DateTime())
        {
            if (defaultValue == new DateTime())
            { 
                defaultValue = DateTime.Now.Date; 
            }

            if (value == null || value == DBNull.Value)
            {
                return defaultValue;
            }

            try
            {
                return Convert.ToDateTime(value);
            }
            catch
            {
                return defaultValue;
            }
        }

        /// <summary>
        /// Test if supplied value is DBNull, NULL or an empty string or zero. This method is "pretty" accurate.
        /// </summary>
        public static bool IsNullOrEmptyOrZero(object value)
        {
            bool isNullOrEmpty = false;

            try
            {
                if ((value == null) || Convert.IsDBNull(value))
                {
                    isNullOrEmpty = true;
                }
                else if (IsNumericType(value.GetType()) && Convert.ToDouble(value) == 0)
                {
                    isNullOrEmpty = true;
                }
                else if ((value is string) && string.IsNullOrEmpty((string)value))
                {
                    isNullOrEmpty = true;
                }
                else if ((value is DateTime) && ((DateTime)value == DateTime.MinValue || (DateTime)value == DateTime.MaxValue))
                {
                    isNullOrEmpty = true;
                }


            }
            catch
            {
                isNullOrEmpty = true;
            }

            return isNullOrEmpty;
        }

        /// <summary>
        /// Method to test if a variable is a numeric type or a nullable numeric type
        /// </summary>
        public static bool IsNumericType(Type type)
        {

            if (type == null)
            {
                return false;
            }

            switch (Type.GetTypeCode(type))
            {
                case TypeCode.Byte:
                case TypeCode.SByte:
                case TypeCode.UInt16:
                case TypeCode.UInt32:
                case TypeCode.UInt64:
                case TypeCode.Int16:
                case TypeCode.Int32:
                case TypeCode.Int64:
                case TypeCode.Decimal:
                case TypeCode.Double:
                case TypeCode.Single:
                    return true;
                case TypeCode.Object:
                    if (type.IsGenericType && (type.GetGenericTypeDefinition() == typeof(Nullable<>)))
                    {
                        return IsNumericType(Nullable.GetUnderlyingType(type));
                    }
                    return false;
            }

            return false;
        }

        /// <summary>
        /// Converteer 4 ints naar een Guid
        /// </summary>
        public static Guid Ints2Guid(int int1, int int2, int int3, int int4)
        {
            var ints = new int[4] { int1, int2, int3, int4 };
            var bytes = new List<byte>();

            foreach (int item in ints)
            {
                bytes.AddRange(BitConverter.GetBytes(item));
            }

            return new Guid(bytes.ToArray());

        }

        /// <summary>
        ///  Converteer een guid naar 4 ints. (omgekeerde operatie is Ints2Guid)
        /// </summary>
        public static Tuple<int, int, int, int> Guid2Ints(Guid guid)
        {
            byte[] bytes = guid.ToByteArray();
            var result = new int[4];

            for (int i = 0; i <= 15; i += 4)
            {
                result[i / 4] = BitConverter.ToInt32(bytes, i);
            }
            return new Tuple<int, int, int, int>(result[0], result[1], result[2], result[3]);

        }

        /// <summary>
        /// Converteer bepaalde Int's naar een Guid voor bijv. gebruik in Combi database tabellen.
        /// </summary>
        public static Guid IntToGuid(int value)
        {
            byte[] bytes = new byte[16];
            BitConverter.GetBytes(value).CopyTo(bytes, 0);
            return new Guid(bytes);
        }

        /// <summary>
        ///Converteert bepaalde GUID's naar een int. Kan GUID's omzetten die verkregen zijn uit de Int omzetfunctie. Let op: kan geen random GUID's omzetten.
        /// </summary>
        public static int GuidToInt(Guid value)
        {
            byte[] b = value.ToByteArray();
            return b[0] | b[1] << 8 | b[2] << 16 | b[3] << 24;
        }


        /// <summary>
        /// Test is an argument is it's default value. 
        /// Can be used to test on Guid.empty, 0, false etc. 
        /// In case of an object will test on null or all default properties.
        /// </summary>
        public static bool IsNullOrDefault<T>(T argument)
        {
            // deal with normal scenarios
            if (argument == null) return true;
            if (object.Equals(argument, default(T))) return true;

            // deal with non-null nullables
            Type methodType = typeof(T);
            if (Nullable.GetUnderlyingType(methodType) != null) return false;

            // deal with boxed value types
            Type argumentType = argument.GetType();
            if (argumentType.IsValueType && argumentType != methodType)
            {
                object obj = Activator.CreateInstance(argument.GetType());
                return obj.Equals(argument);
            }

            return false;
        }

    }
}
