' Jobs of part 010 PrineviaCatalog (C# library; caller 003): GHS catalogue, cart and order, and the Hbase catalogue, against stubs/Services.
Imports Prinevia.Catalog

Partial Public Class HostJobs

    ''' <summary>GHS login as 003 makes it; the account is the stand-in's own.</summary>
    Public Shared Function GhsSettings(Optional user As String = "garage", Optional password As String = "welkom01") As SettingsGhsCatalog
        ' The API address is built from the ServicesUrl setting, so changing that one setting
        ' moves every call. User and password are optional so a job can log in with another
        ' account while the API key stays fixed.
        Return New SettingsGhsCatalog With {.ApiUrl = Setting("ServicesUrl") & "/ghs/api", .ApiKey = "ghs-demo-key", .Username = user, .Password = password}
    End Function

    Public Shared Function HbaseSettings() As SettingsHbaseCatalog
        ' Both service addresses hang off the same ServicesUrl setting as GhsSettings. Debiteurnr
        ' and MijngrossierId are fixed numbers passed through unchanged.
        Return New SettingsHbaseCatalog With {.WsHbaseUrl = Setting("ServicesUrl") & "/hbase/autotypestam_nl-NL/wshbase.asmx",
            .WsKentekenUrl = Setting("ServicesUrl") & "/hbase/kenteken/services.asmx", .Debiteurnr = 1001, .MijngrossierId = 7}
    End Function

    Private Shared Sub PrintProducts(title As String, products As List(Of ProductModel))
        ' A Nothing list prints "none" and the next line returns before the loop. An empty list
        ' prints "0 product(s)" and no product lines.
        Console.WriteLine("{0}: {1}", title, If(products Is Nothing, "none", products.Count & " product(s)"))
        If products Is Nothing Then Return
        For Each p In products
            ' Only the first price entry is shown. With no entries, price is Nothing and the ?.
            ' operators make both price columns print empty instead of throwing.
            Dim price = p.PriceInfo.FirstOrDefault()
            ' Properties with an empty Value are left out. Each remaining one is description,
            ' value and unit joined by spaces and trimmed, so ("Dikte", "17", "") prints "Dikte
            ' 17" with no trailing space.
            Console.WriteLine("  [{0}] {1} {2} - {3}: bruto {4:0.00} netto {5:0.00}, stock {6}; {7}", p.InternalProductNr, p.ProductNr, p.Manufacturer, p.Description,
                price?.GrossPrice, price?.NettoPrice, p.AvailabilityInfo.TotalStock, String.Join(", ", p.Properties.Where(Function(x) Not String.IsNullOrEmpty(x.Value)).Select(Function(x) (x.Description & " " & x.Value & " " & x.Unit).Trim())))
        Next
    End Sub

    Private Shared Sub PrintCategories(groups As List(Of MainCategoryModel))
        ' A Nothing list is swapped for an empty one, so nothing is printed. A category whose
        ' ContainsProducts is False is tagged "(empty)".
        For Each g In If(groups, New List(Of MainCategoryModel))
            Console.WriteLine("  {0} {1}: {2}", g.MainCategoryId, g.Description, String.Join(", ", g.Categories.Select(Function(c) c.CategoryId & " " & c.Description & If(c.ContainsProducts, "", " (empty)"))))
        Next
    End Sub

    ''' <summary>J010-1 [plate]: GHS login, car by plate and by make/model/type, groups, products, search and a product picture.</summary>
    Public Shared Sub J010_1(args As String())
        Dim cat As New CatalogFactory(GhsSettings())
        ' The login outcome is read from cat.Error right after the factory is constructed, before
        ' any other call can overwrite it.
        Console.WriteLine("Login: {0} {1}", cat.Error.ErrorCode, cat.Error.ErrorMessage)
        Dim cars = cat.GetCarsByLicenseplate(Arg(args, 0, "1-ABC-23"))
        ' If(cars?.Count, 0) prints 0 when the lookup returned Nothing; the loop below iterates an
        ' empty list in that case.
        Console.WriteLine("Plate {0}: {1} car(s)", Arg(args, 0, "1-ABC-23"), If(cars?.Count, 0))
        For Each c In If(cars, New List(Of CarTypeCompleteModel))
            Console.WriteLine("  {0} {1} ({2}, {3}, motor {4}), APK {5:d}", c.TypeId, c.Description, c.Engine, c.Power, String.Join("/", c.MotorCodes), c.DateAPK)
        Next
        ' Each First() takes the first entry of the previous level: the first make, that make's
        ' first model, then that model's first type. First() throws if the service returns an
        ' empty list at any level.
        Dim make = cat.GetCarManufacturers().First()
        Dim model = cat.GetCarModels(make.ManufacturerId).First()
        Dim type = cat.GetCarTypes(make.ManufacturerId, model.ModelId).First()
        Dim car = cat.GetCarTypeComplete(type.TypeId)
        Console.WriteLine("Make/model/type: {0} / {1} {2}-{3} / {4} -> {5} {6} kW", make.Description, model.Description, model.ProductionFromYear, model.ProductionToYear, type.Description, car.Description, car.Kilowatt)
        ' The groups come from the TypeId of the complete record fetched by GetCarTypeComplete,
        ' not from the type list entry itself.
        Dim groups = cat.GetCategoriesByCar(car.TypeId)
        Console.WriteLine("Groups of {0}:", car.TypeId)
        PrintCategories(groups)
        ' All categories of all groups are flattened and the first one with ContainsProducts is
        ' taken. First() throws if no category has products.
        Dim products = cat.GetProducts(car.TypeId, groups.SelectMany(Function(g) g.Categories).First(Function(c) c.ContainsProducts).CategoryId)
        PrintProducts("Products", products)
        ' The search uses only a search term, so its result does not depend on the car chosen
        ' above.
        PrintProducts("Search 'remblok'", cat.SearchProducts(New ProductSearchParametersModel With {.SearchTerm = "remblok"}))
        Dim img = products.First().Images.First()
        Dim bmp = img.ImageBitmap
        ' ImageBitmap may be Nothing; that case prints "none" instead of a size.
        Console.WriteLine("Picture {0}: {1}", img.ImageUrl, If(bmp Is Nothing, "none", bmp.Width & "x" & bmp.Height))
    End Sub

    ''' <summary>J010-2: GHS cart: two items, one updated, one deleted, contents, shipping, routes, order; then a Valnevik order.</summary>
    Public Shared Sub J010_2(args As String())
        Dim cat As New CatalogFactory(GhsSettings())
        Dim carId = "10001"
        Dim added As New List(Of CartItemResponseModel)
        ' Each pick is (category id, quantity). The first product of category "101" is added twice
        ' over, and the first product of "201" once, all for the same carId.
        For Each pick In {("101", 2), ("201", 1)}
            Dim p = cat.GetProducts(carId, pick.Item1).First()
            Dim r = cat.CreateCartItem(New CartItemCreateModel With {.ProductId = p.InternalProductNr, .Quantity = pick.Item2, .CarId = carId})
            Console.WriteLine("Added {0} {1} x{2}: line {3}, cart total {4:0.00}", r.CartItem.ArticleNo, r.CartItem.ProductName, r.CartItem.Quantity, r.CartItem.Id, r.NewTotalAmount)
            added.Add(r)
        Next
        ' The first added line's quantity goes from 2 to 7, and the second line is then deleted.
        ' The contents read next therefore reflect both changes.
        Dim upd = cat.UpdateCartItem(added(0).CartItem.Id, New CartItemUpdateModel With {.Quantity = 7, .CarId = carId})
        Console.WriteLine("Updated {0} to x{1}: cart total {2:0.00}", upd.CartItem.Id, upd.CartItem.Quantity, upd.NewTotalAmount)
        Console.WriteLine("Deleted {0}: cart total {1:0.00}", added(1).CartItem.Id, cat.DeleteCartItem(added(1).CartItem.Id).NewTotalAmount)
        Dim cart = cat.GetCartContents()
        Console.WriteLine("Cart: {0} line(s), bruto {1:0.00}, netto {2:0.00}", cart.Items.Count, cart.TotalAmountBruto, cart.TotalAmountNetto)
        For Each line In cart.Items
            Console.WriteLine("  {0} {1} x{2} a {3:0.00}", line.Id, line.ArticleNo, line.Quantity, line.NettoPrice)
            ' Shipping is asked for each cart line separately, by the line's own Id.
            For Each s In cat.GetCartItemShipping(line.Id)
                Console.WriteLine("    shipment {0}: {1} x{2}, delivery {3:yyyy-MM-dd HH:mm}", s.ShipmentId, s.ShipmentLocation, s.Quantity, s.DeliveryDate)
            Next
        Next
        Console.WriteLine("Routes: {0}", String.Join(", ", cat.GetCartRoutes().Select(Function(r) r.Id & " " & r.When.ToString("yyyy-MM-dd HH:mm"))))
        ' Every line still in the cart is put on route "N" with its own quantity. CInt rounds a
        ' fractional quantity to the nearest whole number, halves to even.
        Dim order = cat.OrderCart(New OrderRequestModel With {.OrderReference = "J010-2", .PaymentMethod = "1",
            .ItemsOnRoutes = cart.Items.Select(Function(i) New CartItemOnRouteModel With {.CartItemId = i.Id, .Quantity = CInt(i.Quantity), .RouteId = "N"}).ToList()})
        Console.WriteLine("Order {0} ({1}): {2} line(s), total {3:0.00}; error {4}", order.PlacedOrder.Id, order.PlacedOrder.OrderRequest.OrderReference, order.PlacedOrder.Items.Count, order.PlacedOrder.TotalAmount, cat.Error.ErrorCode)
        ' A Nothing result from GetCartContents after ordering is reported as "empty".
        Console.WriteLine("Cart after order: {0}", If(cat.GetCartContents() Is Nothing, "empty", "not empty"))
        ' The product is looked up by number and group. Every product found is then ordered again
        ' with quantity 2, so an empty lookup result gives an order with no products.
        Dim vp = cat.ValnevikGetProducts(New List(Of ProductRequestModel) From {New ProductRequestModel With {.ProductNr = "GDB1550", .ProductGroup = "31"}})
        PrintProducts("Valnevik products", vp)
        Dim vr = cat.ValnevikOrderProducts("", New ValnevikOrderRequestModel With {.OrderReference = "J010-2V", .DeliveryMethod = DeliveryMethodKind.Pickup,
            .Products = vp.Select(Function(p) New ProductRequestModel With {.ProductNr = p.ProductNr, .ProductGroup = p.ProductGroup, .Quantity = 2}).ToList()})
        Console.WriteLine("Valnevik order: {0}; error {1}", vr, cat.Error.ErrorCode)
    End Sub

    ''' <summary>J010-3 [plate]: Hbase catalogue: makes, models, types, plate -> car, groups, articles with this debtor's prices.</summary>
    Public Shared Sub J010_3(args As String())
        ' The same CatalogFactory type is used as in J010_1, but built from the other settings
        ' object, so the same calls reach the other catalogue.
        Dim cat As New CatalogFactory(HbaseSettings())
        Console.WriteLine("Makes: {0}", String.Join(", ", cat.GetCarManufacturers().Select(Function(m) m.ManufacturerId & " " & m.Description & " (" & m.ContinentCode & ")")))
        Console.WriteLine("Models VW: {0}", String.Join(", ", cat.GetCarModels("VW").Select(Function(m) m.ModelId & " " & m.Description & " " & m.ProductionFromYear & "-" & m.ProductionToYear)))
        Console.WriteLine("Types VW 11: {0}", String.Join(", ", cat.GetCarTypes("VW", "11").Select(Function(t) t.TypeId & " " & t.Description & " " & t.Remark)))
        Dim cars = cat.GetCarsByLicenseplate(Arg(args, 0, "1-ABC-23"))
        Console.WriteLine("Plate {0}: {1}", Arg(args, 0, "1-ABC-23"), If(cars Is Nothing, "none", String.Join(", ", cars.Select(Function(c) c.TypeId & " " & c.Description))))
        ' A Nothing result stops the job here. Otherwise the first car's TypeId drives the group
        ' and article calls below.
        If cars Is Nothing Then Return
        Dim groups = cat.GetCategoriesByCar(cars(0).TypeId)
        Console.WriteLine("Groups of {0}:", cars(0).TypeId)
        PrintCategories(groups)
        ' Only the first two categories across all groups are listed, whether or not their
        ' ContainsProducts flag is set.
        For Each c In groups.SelectMany(Function(g) g.Categories).Take(2)
            PrintProducts("Articles " & c.Description, cat.GetProducts(cars(0).TypeId, c.CategoryId))
        Next
    End Sub

End Class
