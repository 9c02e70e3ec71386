/*
 * Converts one row of the CarBrandExt result into a brand code, its text and a continent code,
 * which GetCarManufacturers copies into CarManufacturerModel.
 */
using System.Data;

namespace Prinevia.Catalog.Hbase
{
    internal class CarBrand
    {
        #region Members

        /// <summary>
        /// Merk
        /// </summary>
        public string Merk { get; set; }

        /// <summary>
        /// Omschrijving
        /// </summary>
        public string Omschrijving { get; set; }

        /// <summary>
        /// Continent code
        /// </summary>
        public string ContinentCode { get; set; }

        #endregion

        #region Functions

        /// <summary>
        /// Returns null only for a null row. Each column is read as text, so DBNull values become
        /// empty strings, and a missing column makes the indexer throw ArgumentException.
        /// </summary>
        public static CarBrand fromDataRow(DataRow dr)
        {
            if (dr != null)
            {
                CarBrand cb = new CarBrand()
                {
                    Merk = dr["Merk"].ToString(),
                    Omschrijving = dr["Omschrijving"].ToString(),
                    ContinentCode = dr["ContinentCode"].ToString(),
                };
                return cb;
            }
            return null;
        }


        #endregion
    }
}
