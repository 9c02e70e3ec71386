namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// Car make as the cart service sends it: an id and a display name.
    /// </summary>
    public class CarManufacturerModel
    {
        /// <summary>
        /// Car manufacturer's id
        /// </summary>
        public string ManufacturerId { get; set; }

        /// <summary>
        /// Car manufacturer's name
        /// </summary>
        public string ManufacturerName { get; set; }
    }
}
