/*
 * Identifies a car type by a letter code (MerkKode) and a number (TypeKode), parsed either from a
 * text id or from a DataRow; HbaseCatalog passes the pair to its service calls.
 */
using System;
using System.Data;
using System.Text.RegularExpressions;

namespace Prinevia.Catalog.Hbase
{
    internal class CarId
    {
        #region Members

        /// <summary>
        /// MerkKode
        /// </summary>
        public string MerkKode { get; set; }

        /// <summary>
        /// TypeKode
        /// </summary>
        public int TypeKode { get; set; }

        /// <summary>
        /// Motorkode
        /// </summary>
        public string Motorkode { get; set; }

        /// <summary>
        /// KW
        /// </summary>
        public int KW { get; set; }

        #endregion

        #region Functions

        /// <summary>
        /// Uppercases the input, drops every character that is not a letter or digit, then splits
        /// at the first digit. For example 'vw-123' becomes 'VW123', giving MerkKode 'VW' and
        /// TypeKode 123. Null, empty or digit-free input gives null, and an id that starts with a
        /// digit yields an empty MerkKode. Letters after the first digit, as in 'AB12C', or a
        /// number beyond int range make Convert.ToInt32 throw. Motorkode and KW stay unset.
        /// </summary>
        public static CarId fromString(string carid)
        {
            if (!string.IsNullOrEmpty(carid))
            {
                CarId cid = new CarId();

                string s = Regex.Replace((carid + "").ToUpper(), "[^A-Z0-9]+", "");
                Match mtch = Regex.Match(s, @"\d");
                if (mtch.Success)
                {
                    int pos = mtch.Index;

                    cid.MerkKode = s.Substring(0, pos).Trim();
                    cid.TypeKode = Convert.ToInt32(s.Substring(pos).Trim());
                    return cid;
                }
            }
            return null;
        }

        /// <summary>
        /// Reads all four fields; Convert.ToInt32 throws on a DBNull TypeKode or KW.
        /// </summary>
        public static CarId fromDataRow(DataRow dr)
        {
            if (dr != null)
            {
                CarId cid = new CarId()
                {
                    MerkKode = dr["MerkKode"].ToString(),
                    TypeKode = Convert.ToInt32(dr["TypeKode"]),
                    Motorkode = dr["Motorkode"].ToString(),
                    KW = Convert.ToInt32(dr["KW"]),
                };
                return cid;
            }
            return null;
        }


        #endregion
    }
}
