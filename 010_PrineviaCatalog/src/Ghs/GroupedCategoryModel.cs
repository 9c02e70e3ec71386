/*
 * Flat category entry with group name and flags for parts layout and products.
 */
namespace Prinevia.Catalog.Ghs
{
    internal class GroupedCategoryModel 
    {
        public string GroupName { get; set; }
        public string CategoryId { get; set; }
        public string Name { get; set; }
        public bool HasPartsLayout { get; set; }
        public bool HasProducts { get; set; }
    }
}
