/*
 * Pairs a short atlso_Internnr with a name and a description, all as virtual properties.
 */
namespace Prinevia.EasyWork.Business.Models
{
    public class AtlSoortOrder
    {
        public virtual short atlso_Internnr { get; set; }
        public virtual string atlso_Naam { get; set; }
        public virtual string atlso_Omschrijving { get; set; }
    }
}
