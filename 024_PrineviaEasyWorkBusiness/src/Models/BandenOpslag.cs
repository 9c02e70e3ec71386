/*
 * Groups a list of BandenOpslagBand items under one id, a Guid, two dates and an int status;
 * Banden starts as an empty list and can be replaced only from this class or a subclass.
 */
using System;
using System.Collections.Generic;

namespace Prinevia.EasyWork.Business.Models
{
    public class BandenOpslag
    {
        public int bo_BandenOpslagId { get; set; }
        public System.Guid bo_KentekenGuid { get; set; } = System.Guid.Empty;
        public System.DateTime bo_DatumInOpslag { get; set; }
        public System.DateTime bo_DatumUitOpslag { get; set; }
        public int bo_Status { get; set; }

        public List<BandenOpslagBand> Banden { get; protected set; } = new List<BandenOpslagBand>();
    }
}
