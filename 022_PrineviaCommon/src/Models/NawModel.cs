/*
 * Plain record of six strings. ToString lays them out as four lines: Naam; Adres and Nr; Postcode
 * and Woonplaats separated by two spaces; Land.
 */
using System;

namespace Prinevia.Common.Models
{
    public class NawModel
    {
        public string Naam { get; set; }
        public string Adres { get; set; }
        public string Nr { get; set; }
        public string Postcode { get; set; }
        public string Woonplaats { get; set; }
        public string Land { get; set; }

        public override string ToString()
        {
            // Uses bare \n breaks rather than Environment.NewLine; null properties render as empty
            // text.
            return String.Format("{0}\n{1} {2}\n{3}  {4}\n{5}", this.Naam, this.Adres, this.Nr, this.Postcode, this.Woonplaats, this.Land);
        }
    }
}
