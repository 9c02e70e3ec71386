/*
 * Maps one row of the SecondairySubgroep result. Hoofdgroep links the subgroup to its MainGroup in
 * GetCategoriesByCar, and Subgroep becomes the category id that GetProducts later parses.
 */
using System;
using System.Data;

namespace Prinevia.Catalog.Hbase
{
    internal class SubGroup
    {
        #region Members

        public int Subgroep { get; set; }

        public string Omschrijving { get; set; }

        public int Hoofdgroep { get; set; }

        #endregion

        #region Functions

        /// <summary>
        /// Returns null for a null row; both integer columns go through Convert.ToInt32, which
        /// throws on DBNull.
        /// </summary>
        public static SubGroup fromDataRow(DataRow dr)
        {
            if (dr != null)
            {
                SubGroup sg = new SubGroup()
                {
                    Subgroep = Convert.ToInt32(dr["Subgroep"]),
                    Omschrijving = dr["Omschrijving"].ToString(),
                    Hoofdgroep = Convert.ToInt32(dr["Hoofdgroep"]),
                };
                return sg;
            }
            return null;
        }

        #endregion
    }
}
