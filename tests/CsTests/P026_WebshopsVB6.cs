// Tests of part 026 PrineviaWebshopsVB6: ShopPortalVb6 and WebShop called as the VB6 program calls them; the screens they open are driven by timer steps.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data.SqlClient;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Threading;
using System.Windows.Forms;
using Prinevia.EasyCore.WinForms;
using Prinevia.ShopportalClient;
using Prinevia.Webshops.VB6;
using Xunit;

namespace CsTests
{
    /// <summary>
    /// Drives the VB6-facing shop portal and webshop classes end to end, then reads their results
    /// back through getters that fill ref parameters. The constructor points the portal's web
    /// service settings at the test services. Webshop tests first write their settings row with
    /// Store. The calls open modal screens, so Run keeps a timer ticking while the call blocks and
    /// hands the topmost visible form to the next scripted step. The steps find the embedded
    /// MultiBrowser or a choice list, fetch add links, navigate, or press keys.
    /// </summary>
    public class P026_WebshopsVB6 : IClassFixture<ServicesFixture>, IClassFixture<SqlServerFixture>
    {
        readonly string url, cs;

        public P026_WebshopsVB6(ServicesFixture services, SqlServerFixture sql)
        {
            url = services.BaseUrl;
            cs = sql.ConnectionString;
            // The settings class is found by the name MySettings in the ShopPortal assembly, and
            // its static Default instance is read through reflection. Overwriting the two service
            // URLs there affects the whole process, and each test instance sets them again.
            var settings = (ApplicationSettingsBase)typeof(ShopPortal).Assembly.GetTypes().Single(t => t.Name == "MySettings").GetProperty("Default").GetValue(null);
            settings["Prinevia_EWShopportal_EW_Shopportal_MainApi_MainApi"] = url + "/shopportal/MainApi.asmx";
            settings["Prinevia_EWShopportal_EW_Shopportal_ThirdPartyApi_ThirdPartyApi"] = url + "/shopportal/ThirdPartyApi.asmx";
        }

        [Fact]
        public void J026_1_TakenOverCartIsReadLineByLine()
        {
            var portal = new ShopPortalVb6();
            // Add(f, 1) fetches the second add link and Browse then navigates to the given target;
            // the portal afterwards reports Processed with one cart item.
            Run(() => portal.StartPortal("sp-vandijk-7", "garage", "portal1", "12-ABC-3", "Shop Portal", false), f => Add(f, 1), f => Browse(f, "http://bestel/"));
            Assert.Equal((int)ShopPortalResult.Processed, portal.GetResult());
            Assert.Equal(1, portal.GetCartItemsCount());
            string nr = "", groep = "", oms = "";
            int intern = 0;
            double netto = 0, bruto = 0, aantal = 0;
            // Index 0 fills the ref arguments and returns true. Index 1 is past the only item, so
            // it returns false and leaves them unchanged, as the last assertion shows.
            Assert.True(portal.GetArtikel(0, ref nr, ref groep, ref intern, ref oms, ref netto, ref bruto, ref aantal));
            Assert.Equal(("GDB1550", "31", 500102, "Remblokset voor TRW", 32.13, 45.90, 1.0), (nr, groep, intern, oms, netto, bruto, aantal));
            Assert.False(portal.GetArtikel(1, ref nr, ref groep, ref intern, ref oms, ref netto, ref bruto, ref aantal));
            Assert.Equal("GDB1550", nr);
        }

        [Fact]
        public void J026_2_ChosenSuppliersCartIsChangedAndOrdered()
        {
            var portal = new ShopPortalVb6();
            int id = 0;
            string naam = "", apiKey = "";
            bool chosen = false;
            // Choose(f, 1) picks the second entry; the ref arguments then hold that supplier's id,
            // name and API key, and the key is used for the cart calls that follow.
            Run(() => chosen = portal.SelectLeverancier(ref id, ref naam, ref apiKey), f => Choose(f, 1));
            Assert.True(chosen);
            Assert.Equal((12, "Autoparts Noord", "sp-noord-12"), (id, naam, apiKey));
            Assert.Equal(1, portal.UpdateCartItem(apiKey, "garage", "portal2", "C 27 009", "13", 600202, "Luchtfilter Mann", 15.68, 22.40, 1));
            // The same article again, now with quantity 3, also returns 1.
            Assert.Equal(1, portal.UpdateCartItem(apiKey, "garage", "portal2", "C 27 009", "13", 600202, "Luchtfilter Mann", 15.68, 22.40, 3));
            Assert.InRange(portal.OrderShoppingCart(apiKey, "garage", "portal2", "WO-1", "J026-2", 1, "05032027", true), 1200001, 1200099);
        }

        [Fact]
        public void J026_3_WebshopPartsAreReadLineByLine()
        {
            // Row 17 is written fresh and points at the test services. The steps add the first
            // link, then press F11 on the function-key screen once its page has loaded.
            Store(17, "Vrooam", "garage", "vrooam1", url + "/vrooam/");
            var shop = new WebShop();
            bool started = false;
            Run(() => started = shop.StartWebshop(cs, 17, "12-ABC-3"), f => Add(f, 0), f => Key(f, Keys.F11));
            Assert.True(started);
            Assert.Equal(1, shop.GetArtikelAantal());
            string nr = "", lev = "", oms = "", merk = "";
            int groep = 0, internEW = 0;
            double netto = 0, bruto = 0, aantal = 0, besteld = 0;
            bool importeren = true, bestellen = true;
            shop.GetArtikelInfoRegel(0, ref nr, ref groep, ref internEW, ref lev, ref oms, ref netto, ref bruto, ref aantal, ref merk, ref importeren, ref bestellen, ref besteld);
            Assert.Equal(("F 026 407 006", "SIL-10001", "Oliefilter", 6.65, 9.50, 1.0, -1), (nr, lev, oms, netto, bruto, aantal, internEW));
        }

        /// <summary>
        /// Id 999 is never written by these tests, so StartWebshop returns false and no articles
        /// are counted.
        /// </summary>
        [Fact]
        public void AnUnknownWebshopIsNotStarted()
        {
            var shop = new WebShop();
            Assert.False(shop.StartWebshop(cs, 999, ""));
            Assert.Equal(0, shop.GetArtikelAantal());
        }

        void Store(int id, string oms, string user, string pwd, string shopUrl)
        {
            using (var c = new SqlConnection(cs))
            using (var cmd = new SqlCommand("DELETE FROM WebshopVastGeg WHERE wsv_WebshopID = @id; INSERT INTO WebshopVastGeg (wsv_Filiaalnr, wsv_WebshopID, wsv_Omschrijving, wsv_Type, wsv_Actief, " +
                                            "wsv_Gebruikersnaam, wsv_Wachtwoord, wsv_URL) VALUES (0, @id, @oms, @id, 1, @user, @pwd, @url)", c))
            {
                c.Open();
                cmd.Parameters.AddWithValue("@id", id);
                cmd.Parameters.AddWithValue("@oms", oms);
                cmd.Parameters.AddWithValue("@user", user);
                cmd.Parameters.AddWithValue("@pwd", pwd);
                cmd.Parameters.AddWithValue("@url", shopUrl);
                cmd.ExecuteNonQuery();
            }
        }

        /// <summary>Makes the call with the VB6 program's window open and the steps acting, one a tick, on the topmost screen; a step answering false is tried again.
        /// Mono's WinForms context posts to one static control: it is made on this test's thread, as the host has one UI thread.</summary>
        static void Run(Action call, params Func<Form, bool>[] steps)
        {
            // Forms left open by an earlier test would otherwise be taken by the timer as the
            // topmost screen.
            foreach (var leftOver in Application.OpenForms.Cast<Form>().ToList()) leftOver.Dispose();
            // The previous context is kept and restored once the call returns.
            var context = SynchronizationContext.Current;
            var invoker = new Control();
            invoker.CreateControl();
            typeof(WindowsFormsSynchronizationContext).GetField("invoke_control", BindingFlags.NonPublic | BindingFlags.Static).SetValue(null, invoker);
            SynchronizationContext.SetSynchronizationContext(new WindowsFormsSynchronizationContext());
            var queue = new Queue<Func<Form, bool>>(steps);
            // Keeps ticks from overlapping should one fire while a step is still running.
            bool busy = false;
            // WinForms timer ticks are raised on this thread, so they run only while a message
            // loop pumps, which the modal screens opened by the call provide.
            using (var t = new System.Windows.Forms.Timer { Interval = 250 })
            using (var host = new Form { Text = "EasyWork", ShowInTaskbar = false })
            {
                t.Tick += (s, e) =>
                {
                    // The last visible entry of OpenForms is taken as the topmost screen; until
                    // one is visible, the tick does nothing.
                    var form = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Visible);
                    if (busy || queue.Count == 0 || form == null) return;
                    busy = true;
                    try { if (queue.Peek()(form)) queue.Dequeue(); } finally { busy = false; }
                };
                t.Start();
                host.Show();
                call();
            }
            SynchronizationContext.SetSynchronizationContext(context);
            // Fails the test if any step never succeeded before the call returned.
            Assert.Empty(queue);
        }

        /// <summary>
        /// Depth first: a child is returned if it is a T, otherwise its own children are searched,
        /// and the first hit in control order wins; the result is null when there is none.
        /// </summary>
        static T Find<T>(Control root) where T : Control =>
            root.Controls.Cast<Control>().Select(c => c as T ?? Find<T>(c)).FirstOrDefault(c => c != null);

        /// <summary>Clicks the n-th add link of the shown page: its request is made for the browser.</summary>
        static bool Add(Form form, int n)
        {
            var b = Find<Prinevia.MultiBrowser.MultiBrowser>(form);
            // Until the browser has a URL and at least n + 1 hrefs containing "add?", the step
            // reports false. Each link is HTML-decoded, for entities such as &amp;, and resolved
            // against the page URL before it is fetched.
            var links = b?.Url == null ? null : Regex.Matches(b.DocumentText, "href=\"([^\"]*add\\?[^\"]*)\"");
            if (links == null || links.Count <= n) return false;
            b.Focus();
            using (var wc = new WebClient()) wc.DownloadString(new Uri(b.Url, WebUtility.HtmlDecode(links[n].Groups[1].Value)));
            return true;
        }

        static bool Browse(Form form, string target)
        {
            var b = Find<Prinevia.MultiBrowser.MultiBrowser>(form);
            // Waits until the browser has loaded a page before navigating it elsewhere.
            if (b == null || b.DocumentText == "") return false;
            b.Navigate(target);
            return true;
        }

        /// <summary>
        /// OnKeyDown is protected, so it is called through reflection. BeginInvoke posts it, so the
        /// key is handled after the step has returned and busy is cleared.
        /// </summary>
        static void Press(Control c, Keys k) =>
            c.BeginInvoke((Action)(() => typeof(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(c, new object[] { new KeyEventArgs(k) })));

        static bool Key(Form form, Keys k)
        {
            var b = Find<Prinevia.MultiBrowser.MultiBrowser>(form);
            // Acts only on the function-key screen and, if that screen holds a browser, only once
            // the browser has a page.
            if (!(form is FrmShowUcFunctionKeys) || (b != null && b.DocumentText == "")) return false;
            Press(form, k);
            return true;
        }

        static bool Choose(Form form, int n)
        {
            // Acts only on the choice screen. IlbKeuzes is searched for among all nested controls,
            // and its SelectedIndex is set through reflection because its type is known only at
            // run time; Enter is then pressed on it.
            if (!(form is FrmKeuzeScherm)) return false;
            var list = form.Controls.Find("IlbKeuzes", true)[0];
            list.GetType().GetProperty("SelectedIndex").SetValue(list, n);
            Press(list, Keys.Enter);
            return true;
        }
    }
}
