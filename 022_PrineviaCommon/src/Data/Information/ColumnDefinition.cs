/*
 * Holds one row of column metadata as read from INFORMATION_SCHEMA, plus key flags. It is
 * serializable so it can be stored inside table definition files.
 */
using System;

namespace Prinevia.Common.Data.Information
{
    [Serializable]
    public class ColumnDefinition
    {
        public string TableName { get; set; }
        public string ColumnName { get; set; }
        public int OrdinalPosition { get; set; }
        public string ColumnDefault { get; set; }
        /// <summary>
        /// Kept as the schema's text value, such as "YES" or "NO", not as a bool.
        /// </summary>
        public string IsNullable { get; set; }
        public string DataType { get; set; }
        public int? CharacterMaximumLength { get; set; }
        public int? CharacterOctetLength { get; set; }
        public byte? NumericPrecision { get; set; }
        public short? NumericPrecisionRadix { get; set; }
        public int? NumericScale { get; set; }
        /// <summary>
        /// 0 or 1, as produced by the explorer's query.
        /// </summary>
        public int IsPrimaryKey { get; set; }
        public int IsIdentifier { get; set; }


        /// <summary>
        /// The comparison is case-sensitive: "char" or "VARCHAR" gives false.
        /// </summary>
        public bool IsTextType => DataType == "varchar" || DataType == "nvarchar" || DataType == "text";

        public bool IsDateTime => DataType == "datetime";

        public override string ToString()
        {
            return string.Format("{0}.{1}", TableName, ColumnName);
        }
    }
}
