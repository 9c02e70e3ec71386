/*
 * Carries five plain address strings with no key or audit fields; all of them start as null.
 */
namespace Prinevia.EasyWork.Business.Models
{
    public class FactuurAdres
    {
        public string Naam { get; set; }
        public string Adres { get; set; }
        public string Huisnr { get; set; }
        public string Postcode { get; set; }
        public string Plaats { get; set; }
    }
}
