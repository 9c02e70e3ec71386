/*
 * Holds one row of the CarModel service result, with the production run read from the LvanM,
 * LvanJ, LtotM and LtotJ columns. GetCarModels turns each row into a CarModelModel and uses
 * Tussenmenu, as text, for the model id.
 */
using System;
using System.Data;

namespace Prinevia.Catalog.Hbase
{
    internal class CarModel
    {
        #region Members

        public string Merk { get; set; }

        /// <summary>
        /// Numeric model key; GetCarTypes converts the id string back with Convert.ToInt32 before
        /// sending it to the service.
        /// </summary>
        public int Tussenmenu { get; set; }

        public string Omschrijving { get; set; }

        public string Opmerking { get; set; }

        public int LooptijdVanMaand { get; set; }

        public int LooptijdVanJaar { get; set; }

        public int LooptijdTotMaand { get; set; }

        public int LooptijdTotJaar { get; set; }

        public string tmsrt { get; set; }

        #endregion

        #region Functions

        /// <summary>
        /// Returns null for a null row. Every listed column must be present, and the integer
        /// columns throw on DBNull or on values Convert.ToInt32 cannot read.
        /// </summary>
        public static CarModel fromDataRow(DataRow dr)
        {
            if (dr != null)
            {
                CarModel cm = new CarModel()
                {
                    Merk = dr["Merk"].ToString(),
                    Tussenmenu = Convert.ToInt32(dr["Tussenmenu"]),
                    Omschrijving = dr["Omschrijving"].ToString(),
                    Opmerking = dr["Opmerking"].ToString(),
                    LooptijdVanMaand = Convert.ToInt32(dr["LvanM"]),
                    LooptijdVanJaar = Convert.ToInt32(dr["LvanJ"]),
                    LooptijdTotMaand = Convert.ToInt32(dr["LtotM"]),
                    LooptijdTotJaar = Convert.ToInt32(dr["LtotJ"]),
                    tmsrt = dr["tmsrt"].ToString(),
                };
                return cm;
            }
            return null;
        }

        #endregion
    }
}
