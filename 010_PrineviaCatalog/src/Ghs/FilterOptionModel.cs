using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    /// <summary>
    /// One filter offered over a product list, with its selectable values.
    /// </summary>
    internal class FilterOptionModel
    {
        // Filter name as we want to show it to the consumer.
        public string Name { get; set; }

        // Filternaam zoals het in de BAC beschikbaar is.
        public string Key { get; set; }

        // Filter type.     
        public string FilterType { get; set; }

        // Filter is attribute based
        public bool IsAttribute { get; set; }

        // Filter selecteerbare waardes.
        public List<FilterValueModel> Values { get; set; }

        // De hoeveelheid producten waarvoor deze filter niet geldt. We gaan uit van de suggestie dat er meer voor gelden (of anders is er niet veel mee te beginnen)/
        public int ProductsWithoutValue { get; set; }

        // Prio
        public int Priority { get; set; }
    }
}
