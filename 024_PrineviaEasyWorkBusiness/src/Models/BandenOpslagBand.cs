/*
 * Describes one BandenOpslagBand item whose string fields start empty rather than null, and whose
 * ToString builds a short text line.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public class BandenOpslagBand
    {
        public int bob_BandenOpslagBandId { get; set; }
        public Guid bob_KentekenGuid { get; set; }
        public int bob_Seizoen { get; set; }
        public bool bob_InclusiefVelg { get; set; }

        public string bob_BacCode { get; set; } = "";
        public string bob_Merk { get; set; } = "";
        public string bob_Type { get; set; } = "";
        public string bob_Maat { get; set; } = "";

        public string bob_Locatie { get; set; } = "";
        public string bob_Positie { get; set; } = "";
        public decimal bob_Profieldiepte { get; set; }
        public bool bob_InOpslag { get; set; }
        public string bob_Opmerking { get; set; } = "";
        public decimal bob_Waarde { get; set; }

        public override string ToString()
        {
            // The {3:f2} format prints bob_Profieldiepte with two decimals in the current culture,
            // so 7.5 shows as 7.50, or as 7,50 under a culture with a comma separator.
            return string.Format("{0} {1} {2} {3:f2}", bob_Positie, bob_Merk, bob_Positie, bob_Profieldiepte);
        }

    }
}
