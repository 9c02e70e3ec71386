// Tests of part 010 PrineviaCatalog against the GHS and Hbase stand-ins (stubs/Services).
using System.Collections.Generic;
using System.Linq;
using Prinevia.Catalog;
using Xunit;

namespace CsTests
{
    /// <summary>
    /// Each test builds its own CatalogFactory against the endpoints under the fixture's BaseUrl,
    /// so the tests share the running services but no catalog object. The outcome of the GHS login
    /// is already in Error right after the constructor returns.
    /// </summary>
    public class P010_Catalog : IClassFixture<ServicesFixture>
    {
        private readonly string url;

        public P010_Catalog(ServicesFixture services) { url = services.BaseUrl; }

        /// <summary>
        /// The defaults are the credentials the tests expect to succeed. The login-failure test
        /// overrides one of them at a time to get InCorrectLogindata.
        /// </summary>
        private CatalogFactory Ghs(string password = "welkom01", string apiKey = "ghs-demo-key") =>
            new CatalogFactory(new SettingsGhsCatalog { ApiUrl = url + "/ghs/api", ApiKey = apiKey, Username = "garage", Password = password });

        /// <summary>
        /// The Hbase factory takes two service URLs plus Debiteurnr and MijngrossierId, with no
        /// login values, and none of its calls in these tests is expected to fail.
        /// </summary>
        private CatalogFactory Hbase() => new CatalogFactory(new SettingsHbaseCatalog
        {
            WsHbaseUrl = url + "/hbase/autotypestam_nl-NL/wshbase.asmx", WsKentekenUrl = url + "/hbase/kenteken/services.asmx", Debiteurnr = 1001, MijngrossierId = 7
        });

        [Fact]
        public void J010_1_LoginCarsGroupsProductsSearchPicture()
        {
            var cat = Ghs();
            Assert.Equal(ErrorKind.None, cat.Error.ErrorCode);
            // A plate in lower case without dashes still matches two car types, and each car
            // carries its own list of motor codes.
            var cars = cat.GetCarsByLicenseplate("1abc23");
            Assert.Equal(new[] { "10001", "10002" }, cars.Select(c => c.TypeId));
            Assert.Equal("Volkswagen Golf VII 1.4 TSI", cars[0].Description);
            Assert.Equal(new[] { "CRBC", "CUNA" }, cars[1].MotorCodes);
            // The model is picked by its description, and its ModelId feeds GetCarTypes. The full
            // record of the first type must report 92 kW.
            var type = cat.GetCarTypes("VW", cat.GetCarModels("VW").Single(m => m.Description == "Golf VII").ModelId).First();
            Assert.Equal(92, cat.GetCarTypeComplete(type.TypeId).Kilowatt);
            var groups = cat.GetCategoriesByCar("10001");
            // Main groups are compared as "id description" strings, so both the numbering from 0
            // and the order are part of what is expected.
            Assert.Equal(new[] { "0 Filters", "1 Remmen" }, groups.Select(g => g.MainCategoryId + " " + g.Description));
            var p = cat.GetProducts("10001", "101").Single();
            // Gross 12.95 against net 8.42 for the same product. The cart totals in the next test
            // fit these same prices.
            Assert.Equal(("OC 593/4", 12.95m, 8.42m), (p.ProductNr, p.PriceInfo[0].GrossPrice, p.PriceInfo[0].NettoPrice));
            Assert.Equal(5m, p.AvailabilityInfo.DefaultWarehouse.Stock);
            // TotalStock 12 is more than the 5 in the default warehouse, so the total counts more
            // than that one warehouse.
            Assert.Equal(12m, p.AvailabilityInfo.TotalStock);
            Assert.Equal(16, p.Images[0].ImageBitmap.Width);
            Assert.Equal(new[] { "GDB1550", "0 986 494 524" }, cat.SearchProducts(new ProductSearchParametersModel { SearchTerm = "remblok" }).Select(x => x.ProductNr));
        }

        [Fact]
        public void J010_2_CartUpdateDeleteShippingOrder()
        {
            var cat = Ghs();
            var a = cat.CreateCartItem(new CartItemCreateModel { ProductId = "P1001", Quantity = 2, CarId = "10001" });
            var b = cat.CreateCartItem(new CartItemCreateModel { ProductId = "P2001", Quantity = 1 });
            // Cart totals are net. If P1001 costs 8.42 net, then 2 × 8.42 = 16.84, and 58.44
            // leaves 41.60 for the single P2001.
            Assert.Equal(58.44, b.NewTotalAmount, 2);
            Assert.Equal(7, cat.UpdateCartItem(a.CartItem.Id, new CartItemUpdateModel { Quantity = 7 }).CartItem.Quantity);
            // After a is raised to 7 and b is removed, 7 × 8.42 = 58.94 remains.
            Assert.Equal(58.94, cat.DeleteCartItem(b.CartItem.Id).NewTotalAmount, 2);
            var cart = cat.GetCartContents();
            Assert.Equal(new[] { a.CartItem.Id }, cart.Items.Select(i => i.Id));
            // The gross total uses 12.95 instead: 7 × 12.95 = 90.65.
            Assert.Equal(90.65, cart.TotalAmountBruto, 2);
            // The 7 units are split over two shipping entries, 5 and then 2.
            Assert.Equal(new[] { 5, 2 }, cat.GetCartItemShipping(a.CartItem.Id).Select(s => s.Quantity));
            // Only the items listed in ItemsOnRoutes are ordered, each with a route and a
            // quantity; here all 7 of a go on route N.
            var order = cat.OrderCart(new OrderRequestModel
            {
                OrderReference = "T010-2", ItemsOnRoutes = { new CartItemOnRouteModel { CartItemId = a.CartItem.Id, RouteId = "N", Quantity = 7 } }
            });
            Assert.StartsWith("orders/", order.PlacedOrder.Id);
            Assert.Equal("T010-2", order.PlacedOrder.OrderRequest.OrderReference);
            Assert.Equal(7, order.PlacedOrder.Items.Single().Quantity);
            // After an order the cart is empty, and an empty cart reads back as null rather than
            // as an empty cart object.
            Assert.Null(cat.GetCartContents());
            Assert.Equal(ErrorKind.NoError, cat.Error.ErrorCode);
        }

        [Fact]
        public void J010_3_HbaseMakesModelsTypesPlateGroupsArticles()
        {
            var cat = Hbase();
            // The manufacturer ids are joined with spaces so that both the ids and their order are
            // compared in one string.
            Assert.Equal("VW OP TO", string.Join(" ", cat.GetCarManufacturers().Select(m => m.ManufacturerId)));
            Assert.Equal(new[] { "11", "12" }, cat.GetCarModels("VW").Select(m => m.ModelId));
            Assert.Equal(new[] { "VW 1101", "VW 1102" }, cat.GetCarTypes("VW", "11").Select(t => t.TypeId));
            // The plate lookup accepts the dashed form and returns type ids without the space that
            // GetCarTypes uses ("VW1101" against "VW 1101"). The test passes the spaced form to
            // GetCategoriesByCar and the unspaced form to GetProducts.
            var cars = cat.GetCarsByLicenseplate("1-ABC-23");
            Assert.Equal(new[] { "VW1101", "VW1102" }, cars.Select(c => c.TypeId));
            // The Hbase description has the power and the motor code appended, while the GHS
            // description of this car ends at the model name.
            Assert.Equal("Volkswagen Golf VII 1.4 TSI 92 kW CZCA", cars[0].Description);
            var groups = cat.GetCategoriesByCar("VW 1101");
            Assert.Equal(new[] { "1", "2" }, groups.Select(g => g.MainCategoryId));
            Assert.Equal(new[] { "101", "102" }, groups[0].Categories.Select(c => c.CategoryId));
            var art = cat.GetProducts("VW1101", "101").Single();
            // This is the same product number as in the GHS test, but the net price here is 9.06,
            // not 8.42, so each catalog source gives its own price.
            Assert.Equal(("OC 593/4", 12.95m, 9.06m), (art.ProductNr, art.PriceInfo[0].GrossPrice, art.PriceInfo[0].NettoPrice));
            Assert.Equal("A", art.Properties.Single(x => x.PropertyId == "POP").Value);
        }

        [Fact]
        public void LoginFailure_SetsInCorrectLogindata_AndEveryCallFallsBackToEmpty()
        {
            // There are three ways to a failed login: a wrong password, an unknown API key and no
            // settings at all. Each must end in the same error kind, with a message.
            foreach (var cat in new[] { Ghs(password: "fout"), Ghs(apiKey: "onbekend"), new CatalogFactory((SettingsGhsCatalog)null) })
            {
                Assert.Equal(ErrorKind.InCorrectLogindata, cat.Error.ErrorCode);
                Assert.NotEmpty(cat.Error.ErrorMessage);
                // After a failed login no call throws. Lookups give null, creating a cart item
                // gives null, deleting the cart gives false and the Valnevik order gives 0.
                Assert.Null(cat.GetCarManufacturers());
                Assert.Null(cat.CreateCartItem(new CartItemCreateModel { ProductId = "P1001", Quantity = 1 }));
                Assert.False(cat.DeleteCartContents());
                Assert.Equal(0, cat.ValnevikOrderProducts("", new ValnevikOrderRequestModel()));
            }
        }

        [Fact]
        public void OrderOfEmptyCart_ReturnsNullWithOrderFailed()
        {
            var cat = Ghs();
            // An order on an empty cart gives null and sets OrderFailed with a fixed message, so
            // callers must check the result before they read PlacedOrder.
            Assert.Null(cat.OrderCart(new OrderRequestModel { OrderReference = "leeg" }));
            Assert.Equal(ErrorKind.OrderFailed, cat.Error.ErrorCode);
            Assert.Equal("De winkelwagen is leeg", cat.Error.ErrorMessage);
        }

        [Fact]
        public void UnknownProductInCart_ReturnsNullWithCreateCartItemFailed()
        {
            var cat = Ghs();
            // An unknown product id gives null instead of an exception, and the error message
            // contains the id.
            Assert.Null(cat.CreateCartItem(new CartItemCreateModel { ProductId = "P9999", Quantity = 1 }));
            Assert.Equal(ErrorKind.CreateCartItemFailed, cat.Error.ErrorCode);
            Assert.Contains("P9999", cat.Error.ErrorMessage);
        }

        [Fact]
        public void EmptyAnswers_GiveNull()
        {
            var ghs = Ghs();
            // For both catalog sources, a lookup that finds nothing gives null rather than an
            // empty list.
            Assert.Null(ghs.GetCarsByLicenseplate("ZZ-999-Z"));
            Assert.Null(ghs.GetProducts("10001", "999"));
            Assert.Null(ghs.GetCartContents());
            Assert.Null(Hbase().GetCarsByLicenseplate("ZZ-999-Z"));
        }

        [Fact]
        public void Valnevik_MapsToValnevikNumbers_AndOrderAnswersMinusOneOrZero()
        {
            var cat = Ghs();
            // The request names the product by number and group. The answer keeps both and adds
            // the catalog's internal number, P2101.
            var p = cat.ValnevikGetProducts(new List<ProductRequestModel> { new ProductRequestModel { ProductNr = "GDB1550", ProductGroup = "31" } }).Single();
            Assert.Equal(("GDB1550", "31", "P2101"), (p.ProductNr, p.ProductGroup, p.InternalProductNr));
            var order = new ValnevikOrderRequestModel { DeliveryMethod = DeliveryMethodKind.TakeAway, Products = { new ProductRequestModel { ProductNr = p.ProductNr, ProductGroup = p.ProductGroup, Quantity = 1 } } };
            // A valid order is expected to give -1, not a count or an order id.
            Assert.Equal(-1, cat.ValnevikOrderProducts("", order));
            // With group 99 instead of 31, the same product number is expected to fail: the result
            // is 0 and Error is OrderFailed.
            order.Products[0].ProductGroup = "99";
            Assert.Equal(0, cat.ValnevikOrderProducts("", order));
            Assert.Equal(ErrorKind.OrderFailed, cat.Error.ErrorCode);
        }
    }
}
