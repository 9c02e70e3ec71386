/*
 * Publishes eight fuel-type codes as static read-only string properties, each getter returning a
 * fixed one-letter code. The class holds no state, so callers compare stored fuel values against
 * these properties instead of repeating the literals.
 */
namespace Prinevia.EasyWork.Business.Core
{
    public sealed class Brandstofsoorten
    {
        #region Eigenschappen
        public static string Alcohol
        {
            get
            {
                return "A";
            }
        }

        public static string Benzine
        {
            get
            {
                return "B";
            }
        }

        public static string Cryogeen
        {
            get
            {
                return "C";
            }
        }

        public static string Diesel
        {
            get
            {
                return "D";
            }
        }

        public static string Electriciteit
        {
            get
            {
                return "E";
            }
        }

        /// <summary>
        /// LPG and CNG map to G and H, so a code is not always the first letter of the property
        /// name; check the getter before assuming one.
        /// </summary>
        public static string LPG
        {
            get
            {
                return "G";
            }
        }

        public static string CNG
        {
            get
            {
                return "H";
            }
        }

        public static string Waterstof
        {
            get
            {
                return "W";
            }
        }
        #endregion
    }
}
