/*
 * Builds Dutch license plate text and plate images. BareFormat reduces input to digits and
 * upper-case letters, and Format splits the result into dash-separated groups. GetKentekenPlaat
 * draws the blank background for a plate kind once and keeps it, with its embedded font
 * collection, in a static cache. KentekenImage copies that background onto a new bitmap, draws the
 * formatted text character by character through DrawString and DrawKar with a light and a dark
 * offset copy behind each glyph, then resizes the result. The font collections and the plate cache
 * are static, so all callers share them.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.IO;
using System.Linq;
using System.Security.AccessControl;
using System.Security.Permissions;
using System.Windows.Forms;
using System.Xml.Serialization;
using Prinevia.Common.Properties;

namespace Prinevia.Common
{
    public class KentekenFunctions
    {
        /// <summary>
        /// Holds one finished background per plate kind. The dictionary itself is the lock target
        /// in GetKentekenPlaat, and each cached Bitmap is handed out as the same instance on every
        /// later call.
        /// </summary>
        static Dictionary<KentekenPlaatProperties.KentekenSoort, KentekenPlaatResult> KentekenPlaatCache = new Dictionary<KentekenPlaatProperties.KentekenSoort, KentekenPlaatResult>();
        /// <summary>
        /// Monitor object for KentekenImage, so only one image is rendered at a time. That method
        /// takes this lock first and the cache lock inside it, so the locks are always taken in the
        /// same order.
        /// </summary>
        static string LockObject = "CRAP";
        #region Public functions

        /// <summary>
        /// Returns format of license plate (06 tekens)
        /// </summary>
        /// <remarks>Returns format of license plate with 06 letters.
        /// - Digits and upper case letters are allowed. 
        /// - Special chars and lower case characters are discarded.</remarks>
        /// <returns>Formatted kenteken.</returns>
        public static string BareFormat(string kenteken)
        {
            // Null becomes an empty string, so Format and the image code never see null.
            if (kenteken == null) return string.Empty;
            // Upper-cases first and then keeps only digits and A–Z, so "ab-12 cd" becomes
            // "AB12CD". Accented letters and every separator are dropped.
            return new String(kenteken.ToUpper().Where(x => "1234567890ABCDEFGHIJKLMNOPQRSTUVWXYZ".Contains(x)).ToArray());
        }

        /// <summary>
        /// Returns format of license plate
        /// </summary>
        /// <remarks>Returns format of license plate
        /// - Digits and upper case letters are allowed. 
        /// - Special chars and lower case characters are discarded. 
        /// - the dash is placed at the right place</remarks>
        /// <returns>Formatted kenteken.</returns>
        public static string Format(string kenteken)
        {
            kenteken = BareFormat(kenteken);

            // If sFormaat ends up empty, the bare text is returned unchanged.
            string val = kenteken;
            string sFormaat = "";
            bool nieuw = false;
            bool oud = false;

            // aantal counts the length of the current run of characters that are all digits or all
            // letters; sFormaat collects those run lengths as a digit string.
            int aantal = 0;
            int i = 0;
            for (i = 0; i < kenteken.Length; i++)
            {
                // True for a digit and false for a letter. A switch between the two ends the
                // current run.
                nieuw = "1234567890".IndexOf(kenteken.Substring(i, 1)) >= 0;
                // The i > 0 guard keeps the first character from closing a run, because oud starts
                // out false.
                if (i > 0 && oud != nieuw)
                {
                    sFormaat = sFormaat + aantal.ToString();
                    aantal = 0;
                }
                oud = nieuw;
                aantal += 1;
            }
            // Adds the last run. For "AB12CD" the runs are 2, 2 and 2, giving "222". For empty
            // input the loop never runs and sFormaat becomes "0".
            sFormaat = sFormaat + aantal.ToString();
            aantal = 0;
            // Six characters in one run ("ABCDEF" or "123456"), 2+4 or 4+2 have no letter/digit
            // boundary that splits them into three parts, so they are forced into three pairs.
            // "1234AB" gives "42", becomes "222" and ends as "12-34-AB".
            switch (sFormaat)
            {
                case "6":
                    sFormaat = "222";
                    break;
                case "24":
                    sFormaat = "222";
                    break;
                case "42":
                    sFormaat = "222";
                    break;
            }

            // Each digit of sFormaat is taken as a group length. "12ABC3" gives "231" and so
            // "12-ABC-3". A dash goes between groups but not after the last one, and aantal now
            // tracks the read position.
            if (sFormaat.Length > 0)
            {
                val = "";
                for (i = 0; i <= sFormaat.Length - 1; i++)
                {
                    val = val + kenteken.Substring(aantal, Convert.ToInt32(sFormaat.Substring(i, 1))) + (i < sFormaat.Length - 1 ? "-" : "");
                    aantal += Convert.ToInt32(sFormaat.Substring(i, 1));
                }
            }
            return val;
        }

        #endregion
        #region Load Fonts

        /// <summary>
        /// Loaded on first use and kept for the life of the process: one collection for the
        /// Amerikaans format and one shared by all other formats.
        /// </summary>
        static PrivateFontCollection FontCollectionAmerikaans;
        static PrivateFontCollection FontCollectionNormaal;
        static PrivateFontCollection GetFontCollection(KentekenPlaatProperties.PlaatFormaat plaatFormaat)
        {
            // Returns the cached collection when one exists, so each font resource is copied into
            // unmanaged memory only once per process.
            if (plaatFormaat == KentekenPlaatProperties.PlaatFormaat.Amerikaans && FontCollectionAmerikaans != null) return FontCollectionAmerikaans;
            if (plaatFormaat != KentekenPlaatProperties.PlaatFormaat.Amerikaans && FontCollectionNormaal != null) return FontCollectionNormaal;

            // Amerikaans plates use the amerikaans font resource; every other format uses the
            // kenteken resource.
            var fontCollection = new PrivateFontCollection();
            byte[] resourceBytes;
            if (plaatFormaat == KentekenPlaatProperties.PlaatFormaat.Amerikaans)
            {
                resourceBytes = Resources.amerikaans;
            }
            else
            {
                resourceBytes = Resources.kenteken;
            }
            // Create the unmanaged memory buffer and copy the font file into it.
            var fontPtr = System.Runtime.InteropServices.Marshal.AllocCoTaskMem(resourceBytes.Length);
            System.Runtime.InteropServices.Marshal.Copy(resourceBytes, 0, fontPtr, resourceBytes.Length);

            // Add the font to the font collection. GDI+ reads the font from this buffer while the
            // font is used, so it is kept as long as the cached collection, not freed.
            fontCollection.AddMemoryFont(fontPtr, resourceBytes.Length);

            // Stores the new collection in the slot matching the format, so the next call for the
            // same format returns before allocating.
            if (plaatFormaat == KentekenPlaatProperties.PlaatFormaat.Amerikaans)
            {
                FontCollectionAmerikaans = fontCollection;
            }
            else
            {
                FontCollectionNormaal = fontCollection;
            }
            return fontCollection;
        }
        #endregion

        #region public Bitmap functions


        /// <summary>
        /// Returns Background Image of license plate  
        /// </summary>
        /// <param name="soort">The KentekenSoort.</param>
        /// <remarks>Returns Background Image of license plate.
        /// No kenteken is filled in.</remarks>
        /// <returns>Bitmap of license plate.</returns>
        public static KentekenPlaatResult GetKentekenPlaat(KentekenPlaatProperties.KentekenSoort soort)
        {
            // The lock covers both the lookup and the insert at the end, so two threads asking for
            // the same kind cannot both build and add it, which would make Add throw.
            lock (KentekenPlaatCache)
            {
                // A cache hit returns the shared result; callers draw from its bitmap and must not
                // change or dispose it.
                if (KentekenPlaatCache.ContainsKey(soort)) return KentekenPlaatCache[soort];

                // Size, colours, format, border kind and the EU flag for this kind all come from
                // the properties object.
                var plaatProperties = KentekenPlaatProperties.GetProperties(soort);
                var image = new Bitmap(plaatProperties.Breedte, plaatProperties.Hoogte);

                var g = Graphics.FromImage(image);

                var bN = new SolidBrush(plaatProperties.TekstKleur);

                // Lighter and darker shades of the plate colour, created alongside the text brush
                // and disposed at the end.
                var bb = new SolidBrush(ControlPaint.Light(plaatProperties.Kleur, 0.6f));
                var bD = new SolidBrush(ControlPaint.Dark(plaatProperties.Kleur, 0.4f));
                // Loading the font here lets the result carry it, so KentekenImage renders text
                // with the collection that matches this plate's format.
                var fontCollection = GetFontCollection(plaatProperties.Formaat);

                // High quality
                g.InterpolationMode = InterpolationMode.High;
                g.SmoothingMode = SmoothingMode.AntiAlias;
                g.CompositingQuality = CompositingQuality.HighQuality;
                g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit;



                // Fills the whole plate with its base colour as a rounded shape with 30-pixel
                // corner arcs, leaving the bitmap's corners outside it untouched.
                DrawRoundedRectangle(g, new Rectangle(0, 0, plaatProperties.Breedte, plaatProperties.Hoogte), 30f, new SolidBrush(plaatProperties.Kleur), null);
                // The blue EU strip sits at the left edge, 100 pixels wide at scale 1.
                if (plaatProperties.MetEuSymbool)
                {
                    //Draw EU part
                    Color u1 = ColorTranslator.FromHtml("#1d4dc2");

                    int h = 0;
                    float scale = 1f; // scaling factor for motorcycle
                    var eu = new Bitmap(Resources.eu);
                    if (plaatProperties.Formaat == KentekenPlaatProperties.PlaatFormaat.Motor)
                    {
                        // Motor plates shrink the strip by their height relative to the
                        // Euro_Rechthoekig plate. If a motor plate is half that height, scale is
                        // 0.5 and the strip is 50 pixels wide.
                        scale = (float)plaatProperties.Hoogte / KentekenPlaatProperties.GetProperties(KentekenPlaatProperties.KentekenSoort.Euro_Rechthoekig).Hoogte;
                    }

                    // On a Lang plate the strip runs almost the full height (height minus 10). On
                    // the other formats it covers only the top half, next to the first text row.
                    if (plaatProperties.Formaat == KentekenPlaatProperties.PlaatFormaat.Lang)
                    {
                        h = plaatProperties.Hoogte - 10;
                    }
                    else
                    {
                        h = plaatProperties.Hoogte / 2;
                    }

                    // Draws the strip as a rounded rectangle from (5,5).
                    DrawRoundedRectangle(g, new Rectangle(5, 5, Convert.ToInt32(100f * scale), h), 30f, new SolidBrush(u1), null);
                    // This plain rectangle covers the strip's right-hand rounded corners, so at
                    // scale 1 the strip ends in a straight edge at x = 109.
                    g.FillRectangle(new SolidBrush(u1), 90f * scale, 5f, 19f * scale, h);
                    // On the two-row formats the strip stops halfway down, and this patch squares
                    // off its lower-left rounded corner.
                    if (plaatProperties.Formaat == KentekenPlaatProperties.PlaatFormaat.Rechthoekig | plaatProperties.Formaat == KentekenPlaatProperties.PlaatFormaat.Motor)
                        g.FillRectangle(new SolidBrush(u1), 5, h - 5, 14, 10);
                    // Draws the EU artwork inside the strip, scaled by the same factor. The bitmap
                    // copy is disposed right after.
                    g.DrawImage(eu, 20f * scale, 30f * scale, eu.Width * scale, eu.Height * scale);
                    eu.Dispose();
                }

                // A 7-pixel pen on an outline inset by 3 pixels puts the border along the outer
                // edge. NaarBinnen insets the outline to 8 pixels and shrinks it, giving a border
                // drawn further in.
                if (plaatProperties.Rand == KentekenPlaatProperties.RandSoort.Buitenkant)
                {
                    DrawRoundedRectangle(g, new Rectangle(3, 3, plaatProperties.Breedte - 7, plaatProperties.Hoogte - 7), 30f, null, new Pen(new SolidBrush(plaatProperties.RandKleur), 7f));
                }
                else if (plaatProperties.Rand == KentekenPlaatProperties.RandSoort.NaarBinnen)
                {
                    DrawRoundedRectangle(g, new Rectangle(8, 8, plaatProperties.Breedte - 17, plaatProperties.Hoogte - 16), 30f, null, new Pen(new SolidBrush(plaatProperties.RandKleur), 7f));
                }

                g.Dispose();
                bN.Dispose();
                bb.Dispose();
                bD.Dispose();

                // Stores the bitmap together with its font collection, so later calls for this
                // kind return at the cache check above.
                var retval = new KentekenPlaatResult();
                retval.KentekenPlaat = image;
                retval.FontCollection = fontCollection;
                KentekenPlaatCache.Add(soort, retval);
                return retval;
            }
        }


        /// <summary>
        /// Returns image of license plate  
        /// </summary>
        /// <param name="kenteken">The Kenteken</param>
        /// <param name="soort">The KentekenSoort.</param>
        /// <param name="breedte">Width of the kenteken image.</param>
        /// <remarks>If the kenteken is not valid then exception will be triggered. 
        /// The image will be resized to the width given, while preserving hight/width ratio.
        /// If the width is 0 then no resizing will take place.</remarks>
        /// <returns>Bitmap of license plate with kenteken.</returns>
        public static Bitmap KentekenImage(KentekenPlaatProperties.KentekenSoort soort, string kenteken, int ophoogCode, int breedte)
        {
            Bitmap retval;
            // The whole render, including the resize, runs under this lock.
            lock (LockObject)
            {
                var plaatProperties = KentekenPlaatProperties.GetProperties(soort);
                // A new bitmap is made on every call. An empty or null kenteken skips all drawing,
                // so only the blank bitmap of the plate size goes to the resize.
                var image = new Bitmap(plaatProperties.Breedte, plaatProperties.Hoogte);
                if (!string.IsNullOrEmpty(kenteken))
                {
                    var g = Graphics.FromImage(image);
                    var bN = new SolidBrush(plaatProperties.TekstKleur);

                    var bb = new SolidBrush(ControlPaint.Light(plaatProperties.Kleur, 0.6f));
                    var bD = new SolidBrush(ControlPaint.Dark(plaatProperties.Kleur, 0.4f));
                    // Format supplies the dashes that the two-row layouts split on and that
                    // ophoogCode is placed against.
                    string kentekenGeformat = Format(kenteken);
                    float textScale = 1;


                    // May build and cache the background on first use. It is taken while
                    // LockObject is already held.
                    var kPlaat = GetKentekenPlaat(soort);
                    var cm = g.CompositingMode;
                    // SourceCopy with nearest-neighbour copies the cached background pixels
                    // exactly, alpha included, instead of blending them onto the empty bitmap. The
                    // old compositing mode is restored straight after, so the text blends
                    // normally.
                    g.CompositingMode = CompositingMode.SourceCopy;
                    g.InterpolationMode = InterpolationMode.NearestNeighbor;
                    g.DrawImageUnscaled(kPlaat.KentekenPlaat, new Point(0, 0));
                    g.CompositingMode = cm;

                    // High quality
                    g.InterpolationMode = InterpolationMode.High;
                    g.SmoothingMode = SmoothingMode.AntiAlias;
                    g.CompositingQuality = CompositingQuality.HighQuality;
                    g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit;

 
                    var fontCollection = kPlaat.FontCollection;
                    // Single-row plate: every character, dashes included, is drawn 110 pixels
                    // apart starting at x = 188. Without the EU strip the start moves 55 pixels
                    // left.
                    if (plaatProperties.Formaat == KentekenPlaatProperties.PlaatFormaat.Lang)
                    {
                        Font F;
                        Font F2;
                        int dx;
                        int startX;
                        int y;
                        F = new Font(fontCollection.Families[0], 105f * textScale, FontStyle.Bold);
                        F2 = new Font(fontCollection.Families[0], 35f * textScale, FontStyle.Bold);
                        dx = 110;
                        startX = 188;
                        y = 20;
                        if (!plaatProperties.MetEuSymbool)
                        {
                            startX = startX - 55;
                        }
                        DrawString(g, kentekenGeformat, F, bN, bD, bb, startX, y, dx);
                        if (ophoogCode > 0)
                        {
                            // Puts the small digit at the x of the first dash. For "AB-12-CD" the
                            // dash is at index 2, so x = 188 + 2 × 110 = 408.
                            DrawKar(g, ophoogCode.ToString(), F2, bN, bD, bb, startX + kentekenGeformat.IndexOf("-") * dx, y);
                        }
                        F.Dispose();
                        F2.Dispose();
                    }
                    else if (plaatProperties.Formaat == KentekenPlaatProperties.PlaatFormaat.Rechthoekig)
                    {
                        Font F;
                        Font F2;
                        int dx;
                        int startX;
                        int startX2;
                        int y;
                        int y2;

                        F = new Font(fontCollection.Families[0], 105f, FontStyle.Bold);
                        F2 = new Font(fontCollection.Families[0], 35f, FontStyle.Bold);
                        dx = 110;
                        startX = 450;
                        startX2 = 400;
                        y = 20;
                        y2 = 225;
                        if (!plaatProperties.MetEuSymbool)
                        {
                            startX = startX2;
                        }
                        // The first dash splits the text into the two rows. Format leaves no
                        // dash for a single-run input such as "12345"; the whole text then goes
                        // on the top row.
                        int streep = kentekenGeformat.IndexOf("-");
                        string kentekenEerste = streep >= 0 ? kentekenGeformat.Substring(0, streep) : kentekenGeformat;
                        // Only the first dash splits the text, so for "AB-12-CD" the second row is
                        // "12-CD", dash included.
                        string kentekenTweede = streep >= 0 ? kentekenGeformat.Substring(streep + 1) : "";
                        // Each row starts half its width left of its centre. "AB" starts at 450 −
                        // 2 × 110 / 2 = 340.
                        DrawString(g, kentekenEerste, F, bN, bD, bb, startX - kentekenEerste.Length * dx / 2, y, dx);
                        DrawString(g, kentekenTweede, F, bN, bD, bb, startX2 - kentekenTweede.Length * dx / 2, y2, dx);
                        if (ophoogCode > 0)
                        {
                            // The small digit goes one character step to the left of the top row's
                            // first character.
                            DrawKar(g, ophoogCode.ToString(), F2, bN, bD, bb, startX - kentekenEerste.Length * dx / 2 - dx, y);
                        }
                        F.Dispose();
                        F2.Dispose();
                    }
                    else if (plaatProperties.Formaat == KentekenPlaatProperties.PlaatFormaat.Motor)
                    {
                        Font F;
                        Font F2;
                        int dx;
                        int startX;
                        int startX2;
                        int y;
                        int y2;

                        F = new Font(fontCollection.Families[0], 72f, FontStyle.Bold);
                        F2 = new Font(fontCollection.Families[0], 24f, FontStyle.Bold);
                        dx = 75;
                        startX = 278;
                        startX2 = 247;
                        y = 14;
                        y2 = 154;
                        if (!plaatProperties.MetEuSymbool)
                        {
                            startX = startX2;
                        }

                        int streep = kentekenGeformat.IndexOf("-");
                        string kentekenEerste = streep >= 0 ? kentekenGeformat.Substring(0, streep) : kentekenGeformat;
                        string kentekenTweede = streep >= 0 ? kentekenGeformat.Substring(streep + 1) : "";
                        // The integer arithmetic runs left to right, so a five-character row
                        // starts at 278 − 375 / 2 = 278 − 187 = 91.
                        DrawString(g, kentekenEerste, F, bN, bD, bb, startX - kentekenEerste.Length * dx / 2, y, dx);
                        DrawString(g, kentekenTweede, F, bN, bD, bb, startX2 - kentekenTweede.Length * dx / 2, y2, dx);
                        if (ophoogCode > 0)
                        {
                            DrawKar(g, ophoogCode.ToString(), F2, bN, bD, bb, startX - kentekenEerste.Length * dx / 2 - dx, y);
                        }
                        F.Dispose();
                        F2.Dispose();
                    }
                    else if (plaatProperties.Formaat == KentekenPlaatProperties.PlaatFormaat.Amerikaans)
                    {
                        Font F;
                        Font F2;
                        int dx;
                        int start;
                        int y;
                        F = new Font(fontCollection.Families[0], 140f, FontStyle.Regular);
                        F2 = new Font(fontCollection.Families[0], 40f, FontStyle.Regular);
                        dx = 75;
                        start = 50;
                        y = 0;
                        // Draws every dash 30 pixels higher than the other characters; DrawString
                        // applies this per character.
                        var uitzonderingen = new List<Tuple<char, int>> {Tuple.Create('-', -30)};
                        DrawString(g, kentekenGeformat, F, bN, bD, bb, start, y, dx, uitzonderingen);
                        if (ophoogCode > 0)
                        {
                            // The small digit is placed at the first dash's x and 20 pixels below
                            // the row top.
                            DrawKar(g, ophoogCode.ToString(), F2, bN, bD, bb, start + kentekenGeformat.IndexOf("-") * dx, y + 20);
                        }
                        F.Dispose();
                        F2.Dispose();
                    }
                    else if (plaatProperties.Formaat == KentekenPlaatProperties.PlaatFormaat.BromfietsLiggend)
                    {
                        // Moped plates ignore the Format dashes. The bare text is padded with six
                        // spaces so both three-character Substring calls below work for short
                        // input. "D12" becomes "D12" on top and an empty second row. Characters
                        // after the sixth are never drawn.
                        kentekenGeformat = BareFormat(kenteken) + new string(' ', 6);
                        Font F;
                        Font F2;
                        int dx;
                        int startX;
                        int startX2;
                        int y;
                        int y2;

                        F = new Font(fontCollection.Families[0], 60f, FontStyle.Bold);
                        F2 = new Font(fontCollection.Families[0], 20f, FontStyle.Bold);

                        dx = 60;
                        startX = 215;
                        startX2 = 215;
                        y = 20;
                        y2 = 130;
                        // Trim removes the padding, so a short row is centred on its real length.
                        string kentekenEerste = kentekenGeformat.Substring(0, 3).Trim();
                        string kentekenTweede = kentekenGeformat.Substring(3, 3).Trim();
                        DrawString(g, kentekenEerste, F, bN, bD, bb, startX - kentekenEerste.Length * dx / 2, y, dx);
                        DrawString(g, kentekenTweede, F, bN, bD, bb, startX2 - kentekenTweede.Length * dx / 2, y2, dx);
                        if (ophoogCode > 0)
                        {
                            DrawKar(g, ophoogCode.ToString(), F2, bN, bD, bb, 30, 15);
                        }
                        // Draws the hologram at a fixed 30 × 30 pixels.
                        using (var brommerHologram = new Bitmap(Resources.brommerhologram))
                            g.DrawImage(brommerHologram, 40, 170, 30, 30);
                        F.Dispose();
                        F2.Dispose();
                    }
                    else if (plaatProperties.Formaat == KentekenPlaatProperties.PlaatFormaat.BromfietsStaand)
                    {
                        kentekenGeformat = BareFormat(kenteken) + new string(' ', 6);
                        Font F;
                        Font F2;
                        int dx;
                        int startX;
                        int startX2;
                        int y;
                        int y2;

                        F = new Font(fontCollection.Families[0], 60f, FontStyle.Bold);
                        F2 = new Font(fontCollection.Families[0], 20f, FontStyle.Bold);
                        dx = 60;
                        startX = 132;
                        startX2 = 132;
                        y = 20;
                        y2 = 230;
                        string kentekenEerste = kentekenGeformat.Substring(0, 3).Trim();
                        string kentekenTweede = kentekenGeformat.Substring(3, 3).Trim();
                        DrawString(g, kentekenEerste, F, bN, bD, bb, startX - kentekenEerste.Length * dx / 2, y, dx);
                        DrawString(g, kentekenTweede, F, bN, bD, bb, startX2 - kentekenTweede.Length * dx / 2, y2, dx);
                        if (ophoogCode > 0)
                        {
                            DrawKar(g, ophoogCode.ToString(), F2, bN, bD, bb, 45, 167);
                        }
                        using (var brommerHologram = new Bitmap(Resources.brommerhologram))
                            g.DrawImage(brommerHologram, 60, 170, 30, 30);
                        F.Dispose();
                        F2.Dispose();
                    }
                    g.Dispose();
                    bN.Dispose();
                    bD.Dispose();
                    bb.Dispose();
                }
                // ImageFunctions.ResizeImage is given the requested width and a height of 0. The
                // working bitmap is disposed here, and only the value returned by ResizeImage goes
                // back to the caller.
                retval = ImageFunctions.ResizeImage(image, breedte, 0, true, "", false);
                image.Dispose();

            }
            return retval;
        }

        #endregion

        #region private functions

        /// <summary>
        /// Lays the text out with a fixed step: each character is centred at x and x then grows by
        /// dx, whatever the glyph's width. hoogteUitzonderingen lets single characters move
        /// vertically; the first entry that matches a character gives its offset, and all others
        /// stay at 0.
        /// </summary>
        static void DrawString(Graphics g, string tekst, Font fnt, Brush bN, Brush bD, Brush bL, int x, int y, int dx, List<Tuple<char, int>> hoogteUitzonderingen = null)
        {
            foreach (char chr in tekst)
            {
                var yAanpassing = 0;
                if (hoogteUitzonderingen != null)
                {
                    foreach (var uit in hoogteUitzonderingen)
                    {
                        if (uit.Item1 == chr)
                        {
                            yAanpassing = uit.Item2;
                            break;
                        }
                    }
                }

                DrawKar(g, chr.ToString(), fnt, bN, bD, bL, x, y + yAanpassing);
                x += dx;
            }
        }

        /// <summary>
        /// Centres the glyph on x using half its measured width. A light copy 3 pixels to the right
        /// and a dark copy 3 pixels to the left go down first, and the main colour is drawn last on
        /// top of them, giving a raised edge.
        /// </summary>
        static void DrawKar(Graphics g, string kar, Font fnt, Brush bN, Brush bD, Brush bL, int x, int y)
        {
            int bdx = Convert.ToInt32(g.MeasureString(kar, fnt).Width / 2f);
            g.DrawString(kar, fnt, bL, x + 3 - bdx, y);
            g.DrawString(kar, fnt, bD, x - 3 - bdx, y);
            g.DrawString(kar, fnt, bN, x - bdx, y);
        }

        /// <summary>
        /// Builds the outline from four corner arcs of diameter d, starting top-left and going
        /// clockwise. The path joins each arc to the next with a straight edge, and the last line
        /// closes the left side, so fill and stroke follow the same rounded shape. A null brush or
        /// pen skips that step.
        /// </summary>
        static void DrawRoundedRectangle(Graphics g, Rectangle r, float d, Brush b, Pen p)
        {
            var gp = new GraphicsPath();
            gp.AddArc(r.X, r.Y, d, d, 180, 90);
            gp.AddArc(r.X + r.Width - d, r.Y, d, d, 270, 90);
            gp.AddArc(r.X + r.Width - d, r.Y + r.Height - d, d, d, 0, 90);
            gp.AddArc(r.X, r.Y + r.Height - d, d, d, 90, 90);
            gp.AddLine(r.X, r.Y + r.Height - d, r.X, r.Y + d / 2);
            if (b != null)
                g.FillPath(b, gp);
            if (p != null)
                g.DrawPath(p, gp);
        }


        #endregion
        #region Structures


        /// <summary>
        /// What GetKentekenPlaat caches for a plate kind: the blank background and the font
        /// collection that matches its format.
        /// </summary>
        public class KentekenPlaatResult
        {
            public Bitmap KentekenPlaat { get; set; }
            public PrivateFontCollection FontCollection { get; set; }
        }

        #endregion
    }
}
