/*
 * Exposes two COM-visible wrappers that let a VB6 client drive a shop portal and a webshop dialog
 * through dispatch calls with flat parameters. ShopPortalVb6 keeps one ShopPortal for its
 * lifetime, so the caller first starts the portal and then, on that same instance, reads cart
 * items by index, updates items, picks a supplier and places the order. WebShop shows the webshop
 * module as a modal dialog and copies the articles chosen there into its own list. It then answers
 * count and per-row queries from that list until the next start replaces it. Values cross the
 * boundary as strings, ints, doubles and by-ref out parameters, with decimals turned into doubles
 * on the way out and back into decimals on the way in.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Prinevia.EasyCore;
using Prinevia.EasyCore.Types;
using Prinevia.EasyCore.WinForms;
using Prinevia.EasyWork.Core;
using Prinevia.ShopportalClient;
using Prinevia.Webshops;

#pragma warning disable IDE0079
#pragma warning disable RCS1036

namespace Prinevia.Webshops.VB6
{
    [ClassInterface(ClassInterfaceType.None)]
    [ComVisible(true)]
    [ComClass]
    public class ShopPortalVb6 : ShopPortalVb6._ShopPortalVb6
    {
        /// <summary>
        /// Created once in the constructor; the cart items and Result read by later calls are
        /// whatever this instance holds after StartPortal has run.
        /// </summary>
        private ShopPortal m_shopPortal;

        public ShopPortalVb6()
        {
            m_shopPortal = new ShopPortal();
        }

        /// <summary>
        /// The portal is owned by the global parent form; the flag only switches from the default
        /// DotNet browser to Chromium.
        /// </summary>
        public void StartPortal(string apiKey, string username, string password, string kenteken, string titel, bool useChromium)
        {
            ShopPortal.Browsers browser = ShopPortal.Browsers.DotNet;
            if (useChromium == true)
                browser = ShopPortal.Browsers.Chromium;
            m_shopPortal.StartPortal(GlobalFunctions.GetGlobalParentForm(), apiKey, username, password, kenteken, titel, browser);
        }

        public int GetCartItemsCount()
        {
            return m_shopPortal.ShoppingCartItems.Count;
        }

        public int GetResult()
        {
            // Result is cast to int because COM callers receive it as a plain number.
            return (int)m_shopPortal.Result;
        }

        /// <summary>
        /// Fills the caller's by-ref variables from one cart item. For an index outside 0 to
        /// Count-1 it returns false and leaves them untouched, so with 3 items index 3 gives false.
        /// Artikelgroep is handed out as a string, and the decimal prices and quantity become
        /// doubles, which can round very precise values.
        /// </summary>
        public bool GetArtikel(int index, ref string artikelnr, ref string artikelgroep, ref int internArtikelnr, ref string omschrijving, ref double nettoprijs, ref double brutoprijs, ref double aantal)
        {
            if (index < 0)
                return false;
            if (index >= m_shopPortal.ShoppingCartItems.Count)
                return false;
            ShoppingCartItem item = m_shopPortal.ShoppingCartItems[index];
            artikelnr = item.Artikelnr;
            artikelgroep = Conversions.ToString(item.Artikelgroep);
            internArtikelnr = item.InternArtikelnr;
            omschrijving = item.Omschrijving;
            nettoprijs = Convert.ToDouble(item.Nettoprijs);
            brutoprijs = Convert.ToDouble(item.Brutoprijs);
            aantal = Convert.ToDouble(item.Aantal);
            return true;
        }

        /// <summary>
        /// The reverse of GetArtikel: it rebuilds a ShoppingCartItem from flat values and returns
        /// whatever the portal's UpdateCartItem returns. Conversions.ToInteger turns "12" into 12,
        /// but throws for text that is not a number.
        /// </summary>
        public int UpdateCartItem(string apiKey, string username, string password, string artikelnr, string artikelgroep, int internArtikelnr, string omschrijving, double nettoprijs, double brutoprijs, double aantal)
        {
            var item = new ShoppingCartItem();
            item.Artikelnr = artikelnr;
            item.Artikelgroep = Conversions.ToInteger(artikelgroep);
            item.InternArtikelnr = internArtikelnr;
            item.Omschrijving = omschrijving;
            // Convert.ToDecimal throws OverflowException for NaN, infinity or doubles beyond the
            // decimal range.
            item.Nettoprijs = Convert.ToDecimal(nettoprijs);
            item.Brutoprijs = Convert.ToDecimal(brutoprijs);
            item.Aantal = Convert.ToDecimal(aantal);

            return m_shopPortal.UpdateCartItem(apiKey, username, password, item);
        }

        public bool SelectLeverancier(ref int grossierID, ref string naam, ref string apiKey)
        {
            // A null grossier is reported as false, and the ref parameters keep the caller's
            // values.
            ShopPortalGrossier grossier = m_shopPortal.SelectLeverancier();
            if (grossier is null)
                return false;
            grossierID = grossier.GrossierID;
            naam = grossier.Naam;
            apiKey = grossier.ApiKey;
            return true;
        }

        public int OrderShoppingCart(string apiKey, string username, string password, string referentie, string opmerking, int afhalenOfBezorgen, string levertijd, bool compleetLeveren)
        {
            DateTime dt_levertijd = default;
            // levertijd must be exactly eight digits in the form day, month, four-digit year, with
            // no separators. If parsing fails, the method's result is ignored and dt_levertijd
            // holds DateTime.MinValue, which is still passed on to the portal.
            DateTime.TryParseExact(levertijd, "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, out dt_levertijd);
            // The checked cast throws OverflowException instead of silently truncating a result
            // outside the int range.
            return checked((int)m_shopPortal.OrderShoppingCart(apiKey, username, password, referentie, opmerking, afhalenOfBezorgen, dt_levertijd, compleetLeveren));
        }

        /// <summary>
        /// The DispIds are the member numbers clients use when invoking through IDispatch by ID, so
        /// each member must keep its number.
        /// </summary>
        [ComVisible(true)]
        public interface _ShopPortalVb6
        {
            [DispId(1)]
            void StartPortal(string apiKey, string username, string password, string kenteken, string titel, bool useChromium);

            [DispId(2)]
            int GetCartItemsCount();

            [DispId(3)]
            int GetResult();

            [DispId(4)]
            bool GetArtikel(int index, ref string artikelnr, ref string artikelgroep, ref int internArtikelnr, ref string omschrijving, ref double nettoprijs, ref double brutoprijs, ref double aantal);

            [DispId(5)]
            int UpdateCartItem(string apiKey, string username, string password, string artikelnr, string artikelgroep, int internArtikelnr, string omschrijving, double nettoprijs, double brutoprijs, double aantal);

            [DispId(6)]
            bool SelectLeverancier(ref int grossierID, ref string naam, ref string apiKey);

            [DispId(7)]
            int OrderShoppingCart(string apiKey, string username, string password, string referentie, string opmerking, int afhalenOfBezorgen, string levertijd, bool compleetLeveren);
        }
    }

    /// <summary>
    /// Also exposes only its nested _WebShop interface; the static ConvertToDataTable is not part
    /// of that interface, so COM callers cannot reach it.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComVisible(true)]
    [ComClass]
    public class WebShop : WebShop._WebShop
    {
        /// <summary>
        /// Holds the articles from the last dialog that returned any. It is null after a start that
        /// found no webshop or selected nothing, and GetArtikelAantal then reports 0.
        /// </summary>
        private List<Artikel> m_artikelen;
        public WebShop()
        {
        }

        public bool StartWebshop(string connectionString, int webshopID, string kenteken)
        {
            // Keeps the older entry point working by delegating with the default DotNet browser.
            return StartWebshopMultiBrowser(connectionString, webshopID, kenteken, false);
        }
        public bool StartWebshopMultiBrowser(string connectionString, int webshopID, string kenteken, bool useChromium)
        {
            bool OK = default;
            DboWebshopVastGegRow webshopGegevens = DboWebshopVastGegRow.GetWebshopById(connectionString, 0, webshopID);
            mdlWebshop.Browsers browser = mdlWebshop.Browsers.DotNet;
            if (useChromium == true)
                browser = mdlWebshop.Browsers.Chromium;
            // Cleared before the lookup check so that a failed start never leaves articles from an
            // earlier run readable.
            m_artikelen = null;
            if (webshopGegevens is null)
                return false;

            var frmWebshop = new mdlWebshop();
            frmWebshop.Init(webshopGegevens, true, kenteken, "", browser);
            // The dialog is modal, so the code below runs only after the user closes it.
            FrmShowUcFunctionKeys.ShowModuleDialog(frmWebshop, FormBorderStyle.Sizable, false, FormStartPosition.CenterParent, Prinevia.EasyCore.WinForms.Enums.WindowSizeMode.Maximized, GlobalFunctions.GetGlobalParentForm(), false);
            // Returns true only when the dialog ended with at least one article.
            if (frmWebshop.Artikelen.Count > 0)
            {
                m_artikelen = new List<Artikel>();
                // Each article is copied into a new Artikel, so the list stays usable after the
                // form is disposed.
                foreach (var artikel in frmWebshop.Artikelen)
                    m_artikelen.Add(new Artikel() { Aantal = artikel.Aantal, Artikelgroep = artikel.Artikelgroep, Artikelnr = artikel.Artikelnr, Bestellen = artikel.Bestellen, Brutoprijs = artikel.Brutoprijs, Importeren = artikel.Importeren, InternArtikelnrEW = artikel.InternArtikelnrEW, InternArtikelnrLeverancier = artikel.InternArtikelnrLeverancier, Merk = artikel.Merk, Nettoprijs = artikel.Nettoprijs, Omschrijving = artikel.Omschrijving, RegelIdLeverancier = artikel.RegelIdLeverancier });
                OK = true;
            }

            frmWebshop.Dispose();
            frmWebshop = null;
            return OK;
        }

        public int GetArtikelAantal()
        {
            if (m_artikelen is null)
                return 0;
            return m_artikelen.Count;
        }
        /// <summary>
        /// There is no bounds or null check. regelnr must be in the range 0 to GetArtikelAantal()-1
        /// after a start that returned true; otherwise the list indexer throws, or a null list
        /// raises NullReferenceException.
        /// </summary>
        public void GetArtikelInfoRegel(int regelnr, ref string Artikelnr, ref int Artikelgroep, ref int InternArtikelnrEW, ref string InternArtikelnrLeverancier, ref string Omschrijving, ref double Nettoprijs, ref double Brutoprijs, ref double Aantal, ref string Merk, ref bool Importeren, ref bool Bestellen, ref double AantalBesteld)
        {
            Artikelnr = m_artikelen[regelnr].Artikelnr;
            Artikelgroep = m_artikelen[regelnr].Artikelgroep;
            InternArtikelnrEW = m_artikelen[regelnr].InternArtikelnrEW;
            InternArtikelnrLeverancier = m_artikelen[regelnr].InternArtikelnrLeverancier;
            Omschrijving = m_artikelen[regelnr].Omschrijving;
            Nettoprijs = Convert.ToDouble(m_artikelen[regelnr].Nettoprijs);
            Brutoprijs = Convert.ToDouble(m_artikelen[regelnr].Brutoprijs);
            Aantal = Convert.ToDouble(m_artikelen[regelnr].Aantal);
            Merk = m_artikelen[regelnr].Merk;
            Importeren = m_artikelen[regelnr].Importeren;
            Bestellen = m_artikelen[regelnr].Bestellen;
            AantalBesteld = Convert.ToDouble(m_artikelen[regelnr].AantalBesteld);
        }

        /// <summary>
        /// Makes one column per property of T. A Nullable&lt;X&gt; property gets a column of type
        /// X, because DataTable columns cannot take nullable types. For example, an int? property
        /// gives an Int32 column, and a null value is stored as DBNull. An empty list returns a
        /// table with columns but no rows.
        /// </summary>
        public static DataTable ConvertToDataTable<T>(IList<T> data)
        {
            var properties = TypeDescriptor.GetProperties(typeof(T));
            var table = new DataTable();
            foreach (PropertyDescriptor prop in properties)
                table.Columns.Add(prop.Name, Nullable.GetUnderlyingType(prop.PropertyType) ?? prop.PropertyType);
            foreach (var item in data)
            {
                var row = table.NewRow();
                foreach (PropertyDescriptor prop in properties)
                    row[prop.Name] = prop.GetValue(item) ?? DBNull.Value;
                table.Rows.Add(row);
            }

            return table;
        }

        /// <summary>
        /// The DispId numbers here fix the dispatch identifiers that VB6 clients use for these four
        /// members.
        /// </summary>
        [ComVisible(true)]
        public interface _WebShop
        {
            [DispId(1)]
            bool StartWebshop(string connectionString, int webshopID, string kenteken);

            [DispId(2)]
            bool StartWebshopMultiBrowser(string connectionString, int webshopID, string kenteken, bool useChromium);

            [DispId(3)]
            int GetArtikelAantal();

            [DispId(4)]
            void GetArtikelInfoRegel(int regelnr, ref string Artikelnr, ref int Artikelgroep, ref int InternArtikelnrEW, ref string InternArtikelnrLeverancier, ref string Omschrijving, ref double Nettoprijs, ref double Brutoprijs, ref double Aantal, ref string Merk, ref bool Importeren, ref bool Bestellen, ref double AantalBesteld);
        }
    }
}
