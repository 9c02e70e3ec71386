/*
 * Draws a tyre label: a background resource gets a lettered arrow in one column for the
 * fuel-efficiency class and another for the wet-grip class, then a noise-class graphic and the
 * noise value with "dB", all at fixed pixel positions, and the result is scaled to the requested
 * width. Format builds a matching text code from the same four inputs. The coordinates only fit
 * the unscaled background resource.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;

namespace Prinevia.Common
{
    public class BandenlabelFunctions
    {
        /// <summary>
        /// Puts the noise value before the noise class: Format("A", "B", 2, 71) gives "A-B-71-2".
        /// </summary>
        public static string Format(string fuelEfficiencyClass, string wetGripClass, int rollNoiseClass, int rollNoiseValue)
        {
            return string.Format("{0}-{1}-{2}-{3}", fuelEfficiencyClass, wetGripClass, rollNoiseValue, rollNoiseClass);
        }

        /// <summary>
        /// The arrow's top-left goes at (x, y), and klasse is written in white 70pt bold Arial 42
        /// pixels right of x and 6 pixels above y.
        /// </summary>
        private static void DrawPijl(ref Graphics g, int x, int y, string klasse)
        {
            using (Bitmap imgPijl = new Bitmap(Properties.Resources.LabelPijl))
            {
                using (Font fntLabel = new Font("Arial", 70, FontStyle.Bold))
                {
                    g.DrawImage(imgPijl, x, y);
                    g.DrawString(klasse, fntLabel, new SolidBrush(Color.White), x + 42, y - 6);
                }
            }
        }

        /// <summary>
        /// Bandenlabel afbeelding opbouwen.
        /// </summary>
        public static Image BandenLabelImage(string fuelEfficiencyClass, string wetGripClass, int rollNoiseClass, int rollNoiseValue, int width)
        {

            // If either class is missing, no label is built and the caller gets null, so ToUpper
            // below never sees null.
            if(string.IsNullOrEmpty(fuelEfficiencyClass) | string.IsNullOrEmpty(wetGripClass))
                return null;

            Bitmap imgLabel = new Bitmap(Properties.Resources.Bandenlabel);
            Graphics g = Graphics.FromImage(imgLabel);
            Color color = ColorTranslator.FromHtml("#ffffff");
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High;
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
            g.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality;
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit;

            // Upper-casing lets "b" match. Rows step down about 49–50 pixels, from A at 263 to G
            // at 559. Any other value draws no arrow in this column.
            switch (fuelEfficiencyClass.ToUpper())
            {
                case "A" : DrawPijl (ref g, 225, 263, "A"); break;
                case "B" : DrawPijl (ref g, 225, 312, "B"); break;
                case "C" : DrawPijl (ref g, 225, 362, "C"); break;
                case "D" : DrawPijl (ref g, 225, 411, "D"); break;
                case "E" : DrawPijl (ref g, 225, 461, "E"); break;
                case "F" : DrawPijl (ref g, 225, 510, "F"); break;
                case "G" : DrawPijl (ref g, 225, 559, "G"); break;
            }

            switch (wetGripClass.ToUpper())
            {
                case "A" : DrawPijl (ref g, 485, 263, "A"); break;
                case "B" : DrawPijl (ref g, 485, 312, "B"); break;
                case "C" : DrawPijl (ref g, 485, 362, "C"); break;
                case "D" : DrawPijl (ref g, 485, 411, "D"); break;
                case "E" : DrawPijl (ref g, 485, 461, "E"); break;
                case "F" : DrawPijl (ref g, 485, 510, "F"); break;
                case "G" : DrawPijl (ref g, 485, 559, "G"); break;
            }

            Bitmap imgRoll = null;

            // Classes 0 to 3 have their own graphic. Any other number gets the empty graphic, so
            // the slot is still filled.
            if (rollNoiseClass == 1)
            {
                imgRoll = new Bitmap(Properties.Resources.RollNoiseClass_1);
            }
            else if (rollNoiseClass == 2)
            {
                imgRoll = new Bitmap(Properties.Resources.RollNoiseClass_2);
            }
            else if (rollNoiseClass == 3)
            {
                imgRoll = new Bitmap(Properties.Resources.RollNoiseClass_3);
            }
            else if (rollNoiseClass == 0)
            {
                imgRoll = new Bitmap(Properties.Resources.RollNoiseClass_0);
            }
            else
            {
                imgRoll = new Bitmap(Properties.Resources.RollNoiseClass_Empty);
            }

            g.DrawImage(imgRoll, 294, 740);
            imgRoll.Dispose();
            float left = 0;
            Font fnt = new Font("Arial", 50, FontStyle.Bold);
            // The value's width in the 50pt font places "dB" right after it, so a three-digit
            // value pushes "dB" further right.
            left = g.MeasureString(rollNoiseValue.ToString(), fnt).Width;
            using (SolidBrush brush = new SolidBrush(color))
            {
                g.DrawString(rollNoiseValue.ToString(), fnt, brush, 400, 770);
                fnt.Dispose();
                fnt = new Font("Arial", 33, FontStyle.Bold);
                g.DrawString("dB", fnt, brush, 387 + left, 784);
            }
            fnt.Dispose();
            // The drawing on imgLabel is finished before it is resized.
            g.Dispose();
            Bitmap imgSource = imgLabel;
            imgLabel = ImageFunctions.ResizeImage(imgLabel, width);
            // The unscaled bitmap is disposed only if ResizeImage returned a different object. The
            // caller owns the returned image.
            if (!ReferenceEquals(imgLabel, imgSource))
                imgSource.Dispose();
            return imgLabel;
        }
    }
}
