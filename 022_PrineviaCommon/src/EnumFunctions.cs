using System;
using System.Collections.Generic;

namespace Prinevia.Common
{
    public class EnumFunctions
    {
        /// <summary>
        /// Vertaal Enum type naar een KeyPair lijst van Int en beschrijving. Beschrijving bestaat uit vertaling van de Enum-naam waarbij underscores (_) worden vervangen door spaties.
        /// </summary>
        public static IList<KeyValuePair<int, string>> ToList<T>()
        {
            Type enumType = typeof(T);

            if (!enumType.IsEnum)
                throw new ArgumentException("Type has to be an enum.");

            var enumValueToList = new List<KeyValuePair<int, string>>();
            
            var enumNaam = Enum.GetNames(enumType);

            foreach (var naam in enumNaam)
            {
                var naamNaar = naam.Replace("_", " ");

                var enumValue = (int)Enum.Parse(enumType, naam);

                enumValueToList.Add(new KeyValuePair<int, string>(enumValue, naamNaar));
            }

            return enumValueToList;
        }
    }
}
