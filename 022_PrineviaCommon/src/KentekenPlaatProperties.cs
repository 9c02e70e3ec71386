/*
 * Gives each KentekenSoort a fixed set of drawing properties: size, background colour (Kleur),
 * text colour, border style and colour, and whether an EU symbol is shown. GetProperties is the
 * only public entry point. It chooses a PlaatFormaat, a background hex colour, a text colour, a
 * border style and an EU flag for the kind. It then passes them to the private Vul, which turns
 * the format into Breedte and Hoogte and fills the colour fields. Each call builds a new instance,
 * so a caller can change the result without affecting other calls.
 */
using System.Drawing;

namespace Prinevia.Common {
    public class KentekenPlaatProperties {
        public KentekenSoort Soort { get; set; }
        public int Breedte { get; set; }
        public int Hoogte { get; set; }
        public Color Kleur { get; set; }
        public Color TekstKleur { get; set; }
        public RandSoort Rand { get; set; }
        public Color RandKleur { get; set; }
        public bool MetEuSymbool { get; set; }
        public PlaatFormaat Formaat { get; set; }

        /// <summary>
        /// Every named KentekenSoort has a case, and each Luxe variant shares its base kind's case,
        /// so the two differ only in Soort. A value outside the enum, such as (KentekenSoort)99,
        /// matches no case and comes back with only Soort set. Breedte and Hoogte are then 0, both
        /// colours are default(Color), Rand is Geen and Formaat is Lang, because those are the zero
        /// values.
        /// </summary>
        public static KentekenPlaatProperties GetProperties(KentekenSoort soort) {
            var props = new KentekenPlaatProperties { Soort = soort };
            switch (soort) {
                // Only the Euro_ kinds pass true for the EU symbol; every other case passes false.
                case KentekenSoort.Euro_Lang:
                case KentekenSoort.Euro_Lang_Luxe:
                    props.Vul(PlaatFormaat.Lang, "#ddc53c", Color.Black, RandSoort.Buitenkant, true);
                    break;
                case KentekenSoort.Euro_Rechthoekig:
                case KentekenSoort.Euro_Rechthoekig_Luxe:
                    props.Vul(PlaatFormaat.Rechthoekig, "#ddc53c", Color.Black, RandSoort.Buitenkant, true);
                    break;
                case KentekenSoort.Euro_Motor:
                case KentekenSoort.Euro_Motor_Luxe:
                    props.Vul(PlaatFormaat.Motor, "#ddc53c", Color.Black, RandSoort.Buitenkant, true);
                    break;
                // Amerikaans, like every *_Amerikaans kind, gets RandSoort.Geen, so Vul leaves
                // RandKleur unset.
                case KentekenSoort.Amerikaans:
                    props.Vul(PlaatFormaat.Amerikaans, "#ddc53c", Color.Black, RandSoort.Geen, false);
                    break;
                case KentekenSoort.BromfietsLiggend:
                    props.Vul(PlaatFormaat.BromfietsLiggend, "#ddc53d", Color.Black, RandSoort.NaarBinnen, false);
                    break;
                case KentekenSoort.BromfietsStaand:
                    props.Vul(PlaatFormaat.BromfietsStaand, "#ddc53d", Color.Black, RandSoort.NaarBinnen, false);
                    break;
                // The Snorfiets kinds reuse the Bromfiets formats, so they get the same sizes as
                // BromfietsLiggend and BromfietsStaand and differ only in Kleur and their white
                // text.
                case KentekenSoort.SnorfietsLiggend:
                    props.Vul(PlaatFormaat.BromfietsLiggend, "#4b77c0", Color.White, RandSoort.NaarBinnen, false);
                    break;
                case KentekenSoort.SnorfietsStaand:
                    props.Vul(PlaatFormaat.BromfietsStaand, "#4b77c0", Color.White, RandSoort.NaarBinnen, false);
                    break;
                case KentekenSoort.Wit_Lang:
                case KentekenSoort.Wit_Lang_Luxe:
                    props.Vul(PlaatFormaat.Lang, "#eeeeee", Color.Black, RandSoort.Buitenkant, false);
                    break;
                case KentekenSoort.Wit_Rechthoekig:
                case KentekenSoort.Wit_Rechthoekig_Luxe:
                    props.Vul(PlaatFormaat.Rechthoekig, "#eeeeee", Color.Black, RandSoort.Buitenkant, false);
                    break;
                case KentekenSoort.Wit_Motor:
                    props.Vul(PlaatFormaat.Motor, "#eeeeee", Color.Black, RandSoort.Buitenkant, false);
                    break;
                case KentekenSoort.Wit_Amerikaans:
                    props.Vul(PlaatFormaat.Amerikaans, "#eeeeee", Color.Black, RandSoort.Geen, false);
                    break;
                case KentekenSoort.Wit_BromfietsLiggend:
                    props.Vul(PlaatFormaat.BromfietsLiggend, "#eeeeee", Color.Black, RandSoort.NaarBinnen, false);
                    break;
                case KentekenSoort.Wit_BromfietsStaand:
                    props.Vul(PlaatFormaat.BromfietsStaand, "#eeeeee", Color.Black, RandSoort.NaarBinnen, false);
                    break;
                case KentekenSoort.Handelaar_Lang:
                    props.Vul(PlaatFormaat.Lang, "#00a288", Color.Black, RandSoort.Buitenkant, false);
                    break;
                case KentekenSoort.Handelaar_Rechthoekig:
                    props.Vul(PlaatFormaat.Rechthoekig, "#00a288", Color.Black, RandSoort.Buitenkant, false);
                    break;
                case KentekenSoort.Handelaar_Motor:
                    props.Vul(PlaatFormaat.Motor, "#00a288", Color.Black, RandSoort.Buitenkant, false);
                    break;
                case KentekenSoort.Handelaar_Amerikaans:
                    props.Vul(PlaatFormaat.Amerikaans, "#00a288", Color.Black, RandSoort.Geen, false);
                    break;
                case KentekenSoort.Handelaar_BromfietsLiggend:
                    props.Vul(PlaatFormaat.BromfietsLiggend, "#00a288", Color.Black, RandSoort.NaarBinnen, false);
                    break;
                case KentekenSoort.Handelaar_BromfietsStaand:
                    props.Vul(PlaatFormaat.BromfietsStaand, "#00a288", Color.Black, RandSoort.NaarBinnen, false);
                    break;
                case KentekenSoort.Taxi_Lang:
                case KentekenSoort.Taxi_Lang_Luxe:
                    props.Vul(PlaatFormaat.Lang, "#2c8afe", Color.Black, RandSoort.Buitenkant, false);
                    break;
                case KentekenSoort.Taxi_Rechthoekig:
                case KentekenSoort.Taxi_Rechthoekig_Luxe:
                    props.Vul(PlaatFormaat.Rechthoekig, "#2c8afe", Color.Black, RandSoort.Buitenkant, false);
                    break;
                case KentekenSoort.Taxi_Amerikaans:
                    props.Vul(PlaatFormaat.Amerikaans, "#2c8afe", Color.Black, RandSoort.Geen, false);
                    break;
                // The Historisch kinds use white text and RandSoort.Geen in every format, so
                // RandKleur stays at its default.
                case KentekenSoort.Historisch_Lang:
                case KentekenSoort.Historisch_Lang_Luxe:
                    props.Vul(PlaatFormaat.Lang, "#463989", Color.White, RandSoort.Geen, false);
                    break;
                case KentekenSoort.Historisch_Rechthoekig:
                case KentekenSoort.Historisch_Rechthoekig_Luxe:
                    props.Vul(PlaatFormaat.Rechthoekig, "#463989", Color.White, RandSoort.Geen, false);
                    break;
                case KentekenSoort.Historisch_Amerikaans:
                    props.Vul(PlaatFormaat.Amerikaans, "#463989", Color.White, RandSoort.Geen, false);
                    break;
                case KentekenSoort.Historisch_Motor:
                    props.Vul(PlaatFormaat.Motor, "#463989", Color.White, RandSoort.Geen, false);
                    break;
            }
            return props;
        }

        /// <summary>
        /// Fills everything except Soort. Width and height come from formaat, and kleur is an
        /// HTML-style "#rrggbb" string that ColorTranslator.FromHtml parses into Kleur.
        /// </summary>
        private void Vul(PlaatFormaat formaat, string kleur, Color tekstKleur, RandSoort rand, bool metEuSymbool) {
            Formaat = formaat;
            // The sizes are fixed per format: for example, Lang gives Breedte 1040 and Hoogte 220.
            // BromfietsStaand (200 by 350) is the only format taller than it is wide. A format not
            // listed here leaves both values at 0.
            switch (formaat) {
                case PlaatFormaat.Lang:
                    Breedte = 1040;
                    Hoogte = 220;
                    break;
                case PlaatFormaat.Rechthoekig:
                    Breedte = 680;
                    Hoogte = 420;
                    break;
                case PlaatFormaat.Motor:
                    Breedte = 420;
                    Hoogte = 286;
                    break;
                case PlaatFormaat.Amerikaans:
                    Breedte = 620;
                    Hoogte = 220;
                    break;
                case PlaatFormaat.BromfietsLiggend:
                    Breedte = 290;
                    Hoogte = 250;
                    break;
                case PlaatFormaat.BromfietsStaand:
                    Breedte = 200;
                    Hoogte = 350;
                    break;
            }
            Kleur = ColorTranslator.FromHtml(kleur);
            TekstKleur = tekstKleur;
            Rand = rand;
            // The border takes the text colour. With Geen, RandKleur is not assigned and keeps
            // default(Color), because GetProperties always calls this on a fresh instance.
            if (rand != RandSoort.Geen) {
                RandKleur = tekstKleur;
            }
            MetEuSymbool = metEuSymbool;
        }

        /// <summary>
        /// The values are explicit and not sequential: the Luxe kinds sit at 55–62 and 73, away
        /// from their base kinds. Any code that casts ints to this enum must use these exact
        /// numbers.
        /// </summary>
        public enum KentekenSoort {
            Euro_Lang = 1,
            /// <summary>
            /// Auto has the same value 1 as Euro_Lang, so GetProperties treats them alike, and
            /// converting 1 back to a name may give either one.
            /// </summary>
            Auto = Euro_Lang,
            Euro_Lang_Luxe = 55,
            Euro_Rechthoekig = 2,
            Euro_Rechthoekig_Luxe = 56,
            Euro_Motor = 3,
            Euro_Motor_Luxe = 73,
            Amerikaans = 4,
            BromfietsLiggend = 5,
            BromfietsStaand = 6,
            SnorfietsLiggend = 15,
            SnorfietsStaand = 16,
            Wit_Lang = 21,
            Wit_Lang_Luxe = 57,
            Wit_Rechthoekig = 22,
            Wit_Rechthoekig_Luxe = 58,
            Wit_Motor = 23,
            Wit_Amerikaans = 24,
            Wit_BromfietsLiggend = 25,
            Wit_BromfietsStaand = 26,
            Handelaar_Lang = 31,
            Handelaar_Rechthoekig = 32,
            Handelaar_Motor = 33,
            Handelaar_Amerikaans = 34,
            Handelaar_BromfietsLiggend = 35,
            Handelaar_BromfietsStaand = 36,
            Taxi_Lang = 41,
            Taxi_Lang_Luxe = 59,
            Taxi_Rechthoekig = 42,
            Taxi_Rechthoekig_Luxe = 60,
            Taxi_Amerikaans = 44,
            Historisch_Lang = 51,
            Historisch_Lang_Luxe = 61,
            Historisch_Motor = 63,
            Historisch_Rechthoekig = 52,
            Historisch_Rechthoekig_Luxe = 62,
            Historisch_Amerikaans = 54,
        }

        /// <summary>
        /// Lang is 0, so it is the Formaat of any instance that Vul never filled.
        /// </summary>
        public enum PlaatFormaat {
            Lang = 0,
            Rechthoekig = 1,
            Motor = 2,
            Amerikaans = 3,
            BromfietsLiggend = 4,
            BromfietsStaand = 5,
        }

        /// <summary>
        /// Geen is 0, the default Rand; Vul assigns RandKleur only for the other two values.
        /// </summary>
        public enum RandSoort {
            Geen = 0,
            Buitenkant = 1,
            NaarBinnen = 2,
        }
    }
}
