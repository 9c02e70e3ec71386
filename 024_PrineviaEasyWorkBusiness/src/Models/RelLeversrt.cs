/*
 * Maps a short levs_Kodeleversrt to a description string, with nullable TmsCreate, TmsUpdate and
 * Uid fields and all properties virtual.
 */
using System;

namespace Prinevia.EasyWork.Business.Models
{
    public class RelLeversrt
    {
        public virtual short levs_Kodeleversrt { get; set; }
        public virtual string levs_Omschrijving { get; set; }

        public virtual DateTime? TmsCreate { get; set; }
        public virtual DateTime? TmsUpdate { get; set; }
        public virtual short? Uid { get; set; }
    }
}
