/*
 * Maps a car type row from either of two result layouts into CarType, keeping the brand code and
 * type number in an owned CarId. Rows carrying MerkOmschrijving fill the brand text and continent
 * code, and take Tussenmenu from a Model column. Rows carrying only Omschrijving fill Sorteerkode
 * and Tussenmenu from their own columns. HbaseCatalog uses MerkOmschrijving only when describing
 * one type by id, and the other fields when listing types.
 */
using System;
using System.Data;
using System.Linq;

namespace Prinevia.Catalog.Hbase
{
    internal class CarType
    {
        #region Members

        /// <summary>
        /// CarId
        /// </summary>
        public CarId CarId { get; set; }

        /// <summary>
        /// MerkOmschrijving
        /// </summary>
        public string MerkOmschrijving { get; set; }

        /// <summary>
        /// Omschrijving
        /// </summary>
        public string Omschrijving { get; set; }

        /// <summary>
        /// Opmerking
        /// </summary>
        public string Opmerking { get; set; }

        /// <summary>
        /// LooptijdVanMaand
        /// </summary>
        public int LooptijdVanMaand { get; set; }

        /// <summary>
        /// LooptijdVanJaar
        /// </summary>
        public int LooptijdVanJaar { get; set; }

        /// <summary>
        /// LooptijdTotMaand
        /// </summary>
        public int LooptijdTotMaand { get; set; }

        /// <summary>
        /// LooptijdTotJaar
        /// </summary>
        public int LooptijdTotJaar { get; set; }

        /// <summary>
        /// Sorteerkode
        /// </summary>
        public int Sorteerkode { get; set; }

        /// <summary>
        /// Tussenmenu
        /// </summary>
        public int Tussenmenu { get; set; }

        /// <summary>
        /// Continent code
        /// </summary>
        public string ContinentCode { get; set; }

        #endregion

        #region Constructor

        /// <summary>
        /// Creating CarId here lets fromDataRow assign MerkKode and TypeKode directly without a
        /// null check.
        /// </summary>
        public CarType()
        {
            this.CarId = new CarId();
        }

        #endregion

        #region Functions

        /// <summary>
        /// Returns null for a null row. The MerkOmschrijving test runs first, so a table holding
        /// both checked columns takes the first branch. A table with neither returns a CarType with
        /// default values and a CarId whose MerkKode is null and TypeKode is 0.
        /// </summary>
        public static CarType fromDataRow(DataRow dr)
        {
            if (dr != null)
            {
                CarType ct = new CarType();
                if (dr.Table.Columns.Contains("MerkOmschrijving"))
                {
                    // Description layout: the type text sits in TypeOmschrijving and Tussenmenu is
                    // read from the Model column. The row has no sort code, so Sorteerkode is
                    // fixed at 0.
                    ct.CarId.MerkKode = dr["Merk"].ToString();
                    ct.CarId.TypeKode = Convert.ToInt32(dr["Type"]);
                    ct.MerkOmschrijving = dr["MerkOmschrijving"].ToString();
                    ct.Omschrijving = dr["TypeOmschrijving"].ToString();
                    ct.Opmerking = dr["Opmerking"].ToString();
                    ct.LooptijdVanMaand = Convert.ToInt32(dr["LvanM"]);
                    ct.LooptijdVanJaar = Convert.ToInt32(dr["LvanJ"]);
                    ct.LooptijdTotMaand = Convert.ToInt32(dr["LtotM"]);
                    ct.LooptijdTotJaar = Convert.ToInt32(dr["LtotJ"]);
                    ct.Sorteerkode = 0;
                    ct.Tussenmenu = Convert.ToInt32(dr["Model"]);
                    ct.ContinentCode = dr["ContinentCode"].ToString();
                }
                else if (dr.Table.Columns.Contains("Omschrijving"))
                {
                    // Listing layout: there is no brand text or continent code, so both become
                    // empty strings.
                    ct.CarId.MerkKode = dr["Merk"].ToString();
                    ct.CarId.TypeKode = Convert.ToInt32(dr["Type"]);
                    ct.MerkOmschrijving = "";
                    ct.Omschrijving = dr["Omschrijving"].ToString();
                    ct.Opmerking = dr["Opmerking"].ToString();
                    ct.LooptijdVanMaand = Convert.ToInt32(dr["LvanM"]);
                    ct.LooptijdVanJaar = Convert.ToInt32(dr["LvanJ"]);
                    ct.LooptijdTotMaand = Convert.ToInt32(dr["LtotM"]);
                    ct.LooptijdTotJaar = Convert.ToInt32(dr["LtotJ"]);
                    ct.Sorteerkode = Convert.ToInt32(dr["Sorteerkode"]);
                    ct.Tussenmenu = Convert.ToInt32(dr["Tussenmenu"]);
                    ct.ContinentCode = "";
                }
                return ct;
            }
            return null;
        }

        #endregion
    }
}
