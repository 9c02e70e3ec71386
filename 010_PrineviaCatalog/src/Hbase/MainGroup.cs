/*
 * Maps one row of the MainGroupDescriptions result to a Hoofdgroep number and its text;
 * GetCategoriesByCar keys and orders main categories on that number.
 */
using System;
using System.Data;

namespace Prinevia.Catalog.Hbase
{
    internal class MainGroup
    {
        #region Members

        /// <summary>
        /// Hoofdgroep
        /// </summary>
        public int Hoofdgroep { get; set; }

        /// <summary>
        /// Omschrijving
        /// </summary>
        public string Omschrijving { get; set; }

        #endregion

        #region Functions

        /// <summary>
        /// Returns null for a null row. Convert.ToInt32 throws on a DBNull or non-numeric
        /// Hoofdgroep, and a missing column makes the indexer throw.
        /// </summary>
        public static MainGroup fromDataRow(DataRow dr)
        {
            if (dr != null)
            {
                MainGroup mg = new MainGroup()
                {
                    Hoofdgroep = Convert.ToInt32(dr["Hoofdgroep"]),
                    Omschrijving = dr["Omschrijving"].ToString(),
                };
                return mg;
            }
            return null;
        }


        #endregion
    }
}
