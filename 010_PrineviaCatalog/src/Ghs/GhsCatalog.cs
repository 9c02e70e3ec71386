/*
 * Adapts a REST service to the ICatalogProvider interface through one RestClient that every public
 * method reuses. The constructor logs in with the settings' API key and credentials, then attaches
 * the returned session id as a default ss-id cookie, so every later request depends on that login
 * having worked. Login failure is reported only through the Error property, never by an exception.
 * Each public method builds a RestRequest, lets RestSharp deserialise the reply into a
 * service-side class, and converts it with one of the private mapping methods into the catalog
 * model types. Missing or empty replies mostly yield null, and cart and order failures also write
 * a code and message into Error, which no method here resets.
 */
using Prinevia.Common;
using RestSharp;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.Catalog.Ghs
{
    internal class GhsCatalog : ICatalogProvider
    {
        /// <summary>
        /// Created once in the constructor from ApiUrl and stays null when no settings were given,
        /// so the request methods must only be used on an instance built with settings.
        /// </summary>
        private RestClient _client;
        /// <summary>
        /// Supplies ApiUrl, ApiKey, Username and Password, which the constructor and Authenticate
        /// read.
        /// </summary>
        private SettingsGhsCatalog _settings;

        /// <summary>
        /// Holds the last failure set by the constructor or a cart or order method. A later
        /// successful call leaves it unchanged, so read it straight after the call being checked.
        /// </summary>
        public ErrorModel Error { get; set; }

        public GhsCatalog(SettingsGhsCatalog settings)
        {
            _settings = settings;

            // Created first so that Error is never null, even when settings are missing.
            Error = new ErrorModel();

            if (_settings != null)
            {
                _client = new RestClient(_settings.ApiUrl);

                // Authentication must run before any other request. The session id becomes a
                // default cookie, so each later request from _client carries it without adding it
                // again.
                string sessionId = Authenticate();
                if (sessionId != null)
                {
                    _client.AddDefaultParameter("ss-id", sessionId, ParameterType.Cookie);
                }
                else
                {
                    // The client still exists here but sends no session cookie. Later calls can
                    // still be made, but the failure is reported only here, so callers should
                    // check Error after construction.
                    Error.ErrorCode = ErrorKind.InCorrectLogindata;
                    Error.ErrorMessage = "GHS logingegevens onjuist!";
                }
            }
            else
            {
                // Without settings no client is created at all, unlike the failed-login branch
                // above.
                Error.ErrorCode = ErrorKind.InCorrectLogindata;
                Error.ErrorMessage = "GHS logingegevens niet gevuld!";
            }
        }

        /// <summary>
        /// Posts the credentials to auth/credentials with the API key in the X-ApiKey header and
        /// returns SessionId from the deserialised AuthResponse. Any exception is caught and turned
        /// into a null return, which the constructor treats as incorrect login data. This includes
        /// the null reference raised when Data is null because the reply could not be read.
        /// </summary>
        private string Authenticate()
        {
            try
            {
                var authRequest = new RestRequest("auth/credentials", Method.POST);
                authRequest.AddHeader("X-ApiKey", _settings.ApiKey);
                // On a POST, RestSharp sends these untyped parameters as form fields in the
                // request body, not in the URL.
                authRequest.AddParameter("UserName", _settings.Username);
                authRequest.AddParameter("Password", _settings.Password);

                AuthResponse authResponse = _client.Execute<AuthResponse>(authRequest).Data;

                return authResponse.SessionId;
            }
            catch (Exception)
            {
            }
            return null;
        }

        /// <summary>
        /// Copies a service car record field by field into a CarTypeCompleteModel, turning the
        /// CarId into the string TypeId. GetCarTypeComplete and GetCarsByLicenseplate both use it,
        /// so both return the same shape.
        /// </summary>
        private CarTypeCompleteModel GetCarTypeCompleteFromCarInfo(CarInfoModel carInfo)
        {
            CarTypeCompleteModel result = new CarTypeCompleteModel();

            result.TypeId = carInfo.CarId.ToString();
            result.Manufacturer = carInfo.Manufacturer;
            result.Model = carInfo.CarModel;
            result.Type = carInfo.CarType;
            result.ProductionFromYear = carInfo.YearOfProductionFrom;
            result.ProductionFromMonth = carInfo.MonthOfProductionFrom;
            result.ProductionToYear = carInfo.YearOfProductionTo;
            result.ProductionToMonth = carInfo.MonthOfProductionTo;
            result.Engine = carInfo.Engine;
            result.Power = carInfo.Power;
            result.Kilowatt = carInfo.Kilowatt;
            result.Horsepower = carInfo.Horsepower;
            result.DateAPK = carInfo.ApkDate;
            result.DateAscription = carInfo.DateAscription;
            result.DateFirstAdmission = carInfo.DateFirstAdmission;
            result.DateFirstAdmissionNL = carInfo.DateFirstAdmissionNL;
            // Appends each motor code to the list already held by result instead of assigning
            // carInfo.MotorCodes, so the two models do not share one list. The loop needs
            // carInfo.MotorCodes to be non-null.
            foreach (var item in carInfo.MotorCodes)
            {
                result.MotorCodes.Add(item);
            }

            return result;
        }

        /// <summary>
        /// Maps service products to catalog products. With toValnevikNrs set, the product number and
        /// group are replaced by the Valnevik numbers when those are present, so results can be
        /// matched to the numbers used in ValnevikGetProducts.
        /// </summary>
        private List<Catalog.ProductModel> GetProductsFromProductsResponse(GetProductsResponse response, bool toValnevikNrs)
        {
            List<Catalog.ProductModel> result = new List<Catalog.ProductModel>();

            foreach (var item in response.Products)
            {
                Catalog.ProductModel productModel = new Catalog.ProductModel();
                productModel.InternalProductNr = item.Id;
                productModel.ProductNr = item.ArticleNo;
                productModel.ProductGroup = item.ProductGroupId;
                productModel.Description = item.Name;
                productModel.Manufacturer = item.BrandName;
                // Falls back to AlfaCode when ArticleNo is null or empty, so ProductNr ends up
                // empty only when both are.
                if (string.IsNullOrEmpty(productModel.ProductNr))
                {
                    productModel.ProductNr = item.AlfaCode;
                }
                // Adds exactly one price entry per product. The service's double prices are cast
                // to decimal, so a BrutoPrice of 12.5 becomes 12.5m.
                productModel.PriceInfo.Add(new PriceInfoModel { GrossPrice = (decimal)item.BrutoPrice, NettoPrice = (decimal)item.NettoPrice, SalesUnit = item.UnitsPerSale });
                // The linked warehouse is stored under the key DEFAULT and named as the default
                // warehouse, so consumers look up its stock by that key.
                productModel.AvailabilityInfo.DefaultWarehouseId = "DEFAULT";
                // ToLocalTime converts the service time into the machine's local zone. A value
                // whose Kind is Unspecified is treated as UTC in that conversion.
                productModel.AvailabilityInfo.WarehouseInfo.Add("DEFAULT", new WarehouseInfoModel { Stock = item.QuantityLinkedWarehouse, AvailabilityDate = item.AvailableLinkedWarehouse.ToLocalTime() });
                // Stock outside the linked warehouse is derived as the all-warehouse count minus
                // the linked count. For example, 10 in all and 4 linked gives 6 under UNKNOWN.
                // This entry gets no availability date.
                productModel.AvailabilityInfo.WarehouseInfo.Add("UNKNOWN", new WarehouseInfoModel { Stock = (item.QuantityAllWarehouses - item.QuantityLinkedWarehouse) });
                productModel.AvailabilityInfo.AvailableForRoute = item.AvailableNextRoute.ToLocalTime();
                // The Count checks need ProductAttributes, and Images below, to be non-null lists.
                // An empty list simply adds nothing.
                if (item.ProductAttributes.Count > 0)
                {
                    foreach (var attribute in item.ProductAttributes)
                    {
                        productModel.Properties.Add(new ProductPropertyModel { PropertyId = attribute.Id, Description = attribute.Name, ShortDescription = attribute.ShortName, Unit = attribute.Unit, Value = attribute.Value });
                    }
                }
                if (item.Images.Count > 0)
                {
                    foreach (var image in item.Images)
                    {
                        // Each image string from the service becomes the ImageUrl of its own
                        // ImageModel, in the order received.
                        productModel.Images.Add(new ImageModel { ImageUrl = image });
                    }
                }

                // The Valnevik number and group replace the values only together, and only when a
                // Valnevik product id exists.
                if (toValnevikNrs && item.Valnevik != null)
                {
                    // For example, ArticleNo A1 in group 7 with a Valnevik ProductId X9 ends as
                    // ProductNr X9 with the Valnevik group id. Only the product id is tested, so
                    // an empty Valnevik group id still overwrites group 7.
                    if (!string.IsNullOrEmpty(item.Valnevik.ProductId))
                    {
                        productModel.ProductNr = item.Valnevik.ProductId;
                        productModel.ProductGroup = item.Valnevik.ProductGroupId;
                    }
                }

                result.Add(productModel);
            }

            return result;
        }

        /// <summary>
        /// Builds the service's create body from the catalog item. Quantity goes through
        /// Convert.ToInt32 to fit the service's integer field, and the product id, car id and
        /// characteristic pass through unchanged.
        /// </summary>
        private CreateCartItem CatalogCartItemCreate2GhsCreateCartItem(CartItemCreateModel item)
        {
            return new CreateCartItem
            {
                ProductId = item.ProductId,
                Quantity = Convert.ToInt32(item.Quantity),
                CarId = item.CarId,
                Characteristic = item.Characteristic,
            };
        }

        /// <summary>
        /// The update body carries no product or cart item id. UpdateCartItem names the item
        /// through the URL segment instead.
        /// </summary>
        private UpdateCartItem CatalogCartItemUpdate2GhsUpdateCartItem(CartItemUpdateModel item)
        {
            return new UpdateCartItem
            {
                Quantity = Convert.ToInt32(item.Quantity),
                CarId = item.CarId,
                Characteristic = item.Characteristic,
            };
        }

        /// <summary>
        /// Copies every cart item field one to one. Cart contents, create and update replies, and
        /// placed order items all use it, so a field added to the service item must be added here
        /// to reach any of them.
        /// </summary>
        private Catalog.CartItemModel GhsCartItem2CatalogCartItem(CartItemModel cartItem)
        {
            return new Catalog.CartItemModel
            {
                Id = cartItem.Id,
                ItemType = cartItem.ItemType,
                OrderLineId = cartItem.OrderLineId,
                ProductId = cartItem.ProductId,
                ProductName = cartItem.ProductName,
                ProductDescription = cartItem.ProductDescription,
                UnitsPerSale = cartItem.UnitsPerSale,
                Quantity = cartItem.Quantity,
                NettoPrice = cartItem.NettoPrice,
                BrutoPrice = cartItem.BrutoPrice,
                ArticleNo = cartItem.ArticleNo,
                Characteristic = cartItem.Characteristic,
                HasDeferredDeliveries = cartItem.HasDeferredDeliveries,
                HasImage = cartItem.HasImage,
                ImageLink = cartItem.ImageLink,
                HasCharacteristic = cartItem.HasCharacteristic,
                Manual = cartItem.Manual,
                HasBackorders = cartItem.HasBackorders,
                LicensePlate = cartItem.LicensePlate,
                IsGaik = cartItem.IsGaik,
                CountryCode = cartItem.CountryCode,
                ProductGroup = cartItem.ProductGroup,
                ProductGroupId = cartItem.ProductGroupId
            };
        }

        private Catalog.RouteModel GhsRoute2CatalogRoute(Ghs.RouteModel route)
        {
            return new Catalog.RouteModel
            {
                Id = route.Id,
                When = route.When
            };
        }

        private Catalog.ShippingInformationModel GhsShippingInformationModel2CatalogShippingInformationModel(ShippingInformationModel shipment)
        {
            return new Catalog.ShippingInformationModel
            {
                ShipmentId = shipment.ShipmentId,
                ShipmentLocation = shipment.ShipmentLocation,
                DeliveryDate = shipment.DeliveryDate,
                AvailableNextRoute = shipment.AvailableNextRoute,
                Quantity = shipment.Quantity
            };
        }

        /// <summary>
        /// Maps the order header and uses GhsPlaceOrderRequest2CatalogOrderRequest for the nested
        /// request. Each item then goes through GhsCartItem2CatalogCartItem, which needs Items to
        /// be non-null.
        /// </summary>
        private PlacedOrderModel GhsPlacedOrder2CatalogPlacedOrder(PlacedOrder order)
        {
            PlacedOrderModel placedOrder = new PlacedOrderModel
            {
                Id = order.Id,
                PlacedOn = order.PlacedOn,
                UserName = order.UserName,
                SessionId = order.SessionId,
                OrderRequest = GhsPlaceOrderRequest2CatalogOrderRequest(order.PlaceOrderRequest),
                TotalAmount = order.TotalAmount,
            };
            foreach (var item in order.Items)
            {
                placedOrder.Items.Add(GhsCartItem2CatalogCartItem(item));
            }
            return placedOrder;
        }

        /// <summary>
        /// NewSessionId is only handed to the caller. The ss-id cookie on _client keeps the value
        /// set in the constructor.
        /// </summary>
        private OrderResponseModel GhsOrderResponse2CatalogOrderResponse(PlaceOrderResponse order)
        {
            return new OrderResponseModel
            {
                NewSessionId = order.NewSessionId,
                PlacedOrder = GhsPlacedOrder2CatalogPlacedOrder(order.PlacedOrder)
            };
        }

        /// <summary>
        /// Catalog-to-service direction of the route assignment. The three fields are the same on
        /// both sides, mirrored by GhsCartItemOnRoute2CatalogCartItemOnRoute below.
        /// </summary>
        private CartItemOnRouteModel CatalogCartItemOnRoute2GhsCartItemOnRoute(Catalog.CartItemOnRouteModel item)
        {
            return new CartItemOnRouteModel
            {
                CartItemId = item.CartItemId,
                RouteId = item.RouteId,
                Quantity = item.Quantity,
            };
        }

        private Catalog.CartItemOnRouteModel GhsCartItemOnRoute2CatalogCartItemOnRoute(Ghs.CartItemOnRouteModel item)
        {
            return new Catalog.CartItemOnRouteModel
            {
                CartItemId = item.CartItemId,
                RouteId = item.RouteId,
                Quantity = item.Quantity,
            };
        }

        /// <summary>
        /// Service-to-catalog direction: CustomerOrderReferenceNumber becomes OrderReference, and
        /// each route assignment is mapped back.
        /// </summary>
        private OrderRequestModel GhsPlaceOrderRequest2CatalogOrderRequest(PlaceOrderRequest order)
        {
            OrderRequestModel request = new OrderRequestModel
            {
                OrderReference = order.CustomerOrderReferenceNumber,
                PaymentMethod = order.PaymentMethod,
                DeliveryAddressId = order.DeliveryAddressId
            };
            foreach (var item in order.ItemsOnRoutes)
            {
                request.ItemsOnRoutes.Add(GhsCartItemOnRoute2CatalogCartItemOnRoute(item));
            }
            return request;
        }

        /// <summary>
        /// Inverse of GhsPlaceOrderRequest2CatalogOrderRequest, used by OrderCart to build the body
        /// it posts. It needs ItemsOnRoutes to be non-null.
        /// </summary>
        private PlaceOrderRequest CatalogOrderRequest2GhsPlaceOrderRequest(OrderRequestModel order)
        {
            PlaceOrderRequest request = new PlaceOrderRequest
            {
                CustomerOrderReferenceNumber = order.OrderReference,
                PaymentMethod = order.PaymentMethod,
                DeliveryAddressId = order.DeliveryAddressId
            };
            foreach (var item in order.ItemsOnRoutes)
            {
                request.ItemsOnRoutes.Add(CatalogCartItemOnRoute2GhsCartItemOnRoute(item));
            }
            return request;
        }

        /// <summary>
        /// Lists manufacturers from GET cars. It returns null both when the reply cannot be read
        /// and when the list is empty, so callers cannot tell the two apart.
        /// </summary>
        public List<Catalog.CarManufacturerModel> GetCarManufacturers()
        {
            var carRequest = new RestRequest("cars", Method.GET);
            CarManufacturersResponse manufacturersResponse = _client.Execute<CarManufacturersResponse>(carRequest).Data;
            if (manufacturersResponse != null && manufacturersResponse.Manufacturers.Count > 0)
            {
                List<Catalog.CarManufacturerModel> manufacturers = new List<Catalog.CarManufacturerModel>();
                foreach (var manufacturer in manufacturersResponse.Manufacturers)
                {
                    manufacturers.Add(new Catalog.CarManufacturerModel
                    {
                        ManufacturerId = manufacturer.ManufacturerId,
                        Description = manufacturer.ManufacturerName
                    });
                }
                return manufacturers;
            }
            return null;
        }

        public List<Catalog.CarModelModel> GetCarModels(string manufacturerId)
        {
            var carRequest = new RestRequest("cars/{manufacturer}", Method.GET);
            // The id fills the {manufacturer} segment, so manufacturerId 12 requests cars/12.
            carRequest.AddParameter("manufacturer", manufacturerId, ParameterType.UrlSegment);
            CarModelsByManufacturerResponse modelsResponse = _client.Execute<CarModelsByManufacturerResponse>(carRequest).Data;
            if (modelsResponse != null && modelsResponse.Models.Count > 0)
            {
                List<Catalog.CarModelModel> models = new List<Catalog.CarModelModel>();
                foreach (var model in modelsResponse.Models)
                {
                    models.Add(new Catalog.CarModelModel
                    {
                        ModelId = model.ModelId,
                        Description = model.ModelName,
                        ProductionFromYear = model.YearOfProductionFrom,
                        ProductionFromMonth = model.MonthOfProductionFrom,
                        ProductionToYear = model.YearOfProductionTo,
                        ProductionToMonth = model.MonthOfProductionTo,
                        Group = model.Group
                    });
                }
                return models;
            }
            return null;
        }

        public List<Catalog.CarTypeModel> GetCarTypes(string manufacturerId, string modelId)
        {
            // Both ids fill URL segments, so manufacturer 12 and model 5 request cars/12/5.
            var carRequest = new RestRequest("cars/{manufacturer}/{model}", Method.GET);
            carRequest.AddParameter("manufacturer", manufacturerId, ParameterType.UrlSegment);
            carRequest.AddParameter("model", modelId, ParameterType.UrlSegment);
            CarsByManufacturerAndModel typesResponse = _client.Execute<CarsByManufacturerAndModel>(carRequest).Data;
            if (typesResponse != null && typesResponse.Types.Count > 0)
            {
                List<Catalog.CarTypeModel> types = new List<Catalog.CarTypeModel>();
                foreach (var type in typesResponse.Types)
                {
                    types.Add(new Catalog.CarTypeModel
                    {
                        TypeId = type.TypeId,
                        Description = type.TypeName,
                        ProductionFromYear = type.YearOfProductionFrom,
                        ProductionFromMonth = type.MonthOfProductionFrom,
                        ProductionToYear = type.YearOfProductionTo,
                        ProductionToMonth = type.MonthOfProductionTo,
                        Remark = type.Remark,
                        Group = type.Group,
                        ImageUrl = type.ImageUrl,
                        ManufacturerImageUrl = type.ManufacturerImageUrl
                    });
                }
                return types;
            }
            return null;
        }

        public CarTypeCompleteModel GetCarTypeComplete(string typeId)
        {
            var carRequest = new RestRequest("cars/info/car/{id}", Method.GET);
            carRequest.AddParameter("id", typeId, ParameterType.UrlSegment);
            GetCarInfoResponse carInfo = _client.Execute<GetCarInfoResponse>(carRequest).Data;

            // Returns null when the reply or its CarInfo is missing. Otherwise one record is
            // mapped through the shared car converter.
            if (carInfo != null && carInfo.CarInfo != null)
            {
                return GetCarTypeCompleteFromCarInfo(carInfo.CarInfo);
            }
            return null;
        }

        public List<CarTypeCompleteModel> GetCarsByLicenseplate(string licenseplate)
        {
            var carRequest = new RestRequest("cars/info/licenseplate/{id}", Method.GET);
            // The plate goes through KentekenFunctions.Format before it is placed in the URL. One
            // plate can yield several cars, each mapped the same way as in GetCarTypeComplete.
            carRequest.AddParameter("id", KentekenFunctions.Format(licenseplate), ParameterType.UrlSegment);
            GetCarInfosResponse carInfos = _client.Execute<GetCarInfosResponse>(carRequest).Data;

            if (carInfos != null && carInfos.CarInfos != null && carInfos.CarInfos.Count > 0)
            {
                List<CarTypeCompleteModel> results = new List<CarTypeCompleteModel>();
                foreach (var car in carInfos.CarInfos)
                {
                    results.Add(GetCarTypeCompleteFromCarInfo(car));
                }
                return results;
            }
            return null;
        }

        /// <summary>
        /// Turns the flat category list for a car into main categories by grouping on GroupName.
        /// Each category's HasPartsLayout becomes IsGraphical and HasProducts becomes
        /// ContainsProducts.
        /// </summary>
        public List<MainCategoryModel> GetCategoriesByCar(string carTypeId)
        {
            var carRequest = new RestRequest("cars/{id}/categories/groups", Method.GET);
            carRequest.AddParameter("id", carTypeId, ParameterType.UrlSegment);
            GetCategoriesResponse categories = _client.Execute<GetCategoriesResponse>(carRequest).Data;

            if (categories != null && categories.Categories.Count > 0)
            {
                Dictionary<string, List<CategoryModel>> groups = new Dictionary<string, List<CategoryModel>>();
                foreach (var category in categories.Categories)
                {
                    // GroupName is used as a dictionary key, so it must be non-null. Categories
                    // with the same name land in one group.
                    if (!groups.ContainsKey(category.GroupName))
                    {
                        groups.Add(category.GroupName, new List<CategoryModel>());
                    }
                    groups[category.GroupName].Add(new CategoryModel
                    {
                        CategoryId = category.CategoryId,
                        Description = category.Name,
                        IsGraphical = category.HasPartsLayout,
                        ContainsProducts = category.HasProducts
                    });
                }

                List<MainCategoryModel> result = new List<MainCategoryModel>();
                foreach (var item in groups)
                {
                    result.Add(new MainCategoryModel
                    {
                        MainCategoryId = (result.Count).ToString(),
                        Description = item.Key,
                        Categories = item.Value
                    });
                }

                return result;
            }
            return null;
        }

        public List<Catalog.ProductModel> GetProducts(string carTypeId, string subgroepId)
        {
            var request = new RestRequest("products/car/{carId}", Method.GET);
            request.AddParameter("carId", carTypeId, ParameterType.UrlSegment);
            // The subgroepId is sent as the CategoryId query parameter. Passing false keeps the
            // service's own product numbers.
            request.AddParameter("CategoryId", subgroepId, ParameterType.QueryString);

            GetProductsResponse productsResponse = _client.Execute<GetProductsResponse>(request).Data;

            if (productsResponse != null && productsResponse.Products != null && productsResponse.Products.Count > 0)
            {
                return GetProductsFromProductsResponse(productsResponse, false);
            }
            return null;
        }

        public List<Catalog.ProductModel> SearchProducts(ProductSearchParametersModel searchParams)
        {
            var request = new RestRequest("products", Method.GET);
            // Only SearchTerm is read from searchParams. Other search parameters do not reach the
            // request.
            request.AddParameter("SearchTerm", searchParams.SearchTerm, ParameterType.QueryString);

            GetProductsResponse productsResponse = _client.Execute<GetProductsResponse>(request).Data;

            if (productsResponse != null && productsResponse.Products != null && productsResponse.Products.Count > 0)
            {
                return GetProductsFromProductsResponse(productsResponse, false);
            }
            return null;
        }

        public CartModel GetCartContents()
        {
            var cart = new CartModel();

            var request = new RestRequest("cart", Method.GET);

            CartResponse cartResponse = _client.Execute<CartResponse>(request).Data;

            // An empty cart returns null instead of an empty CartModel, the same result as an
            // unreadable reply.
            if (cartResponse != null && cartResponse.Items != null && cartResponse.Items.Count > 0)
            {
                foreach (var item in cartResponse.Items)
                {
                    cart.Items.Add(GhsCartItem2CatalogCartItem(item));
                }
                return cart;
            }
            return null;
        }

        /// <summary>
        /// Reports failure only when the reply carries a ResponseStatus with a non-empty ErrorCode.
        /// A reply that cannot be read returns true. On failure it stores CreateCartItemFailed and
        /// the service message in Error.
        /// </summary>
        public bool DeleteCartContents()
        {
            var request = new RestRequest("cart/items", Method.DELETE);
            ClearCartResponse clearCartResponse = _client.Execute<ClearCartResponse>(request).Data;
            if (clearCartResponse != null && clearCartResponse.ResponseStatus != null && !string.IsNullOrEmpty(clearCartResponse.ResponseStatus.ErrorCode))
            {
                Error.ErrorCode = ErrorKind.CreateCartItemFailed;
                if (clearCartResponse != null && clearCartResponse.ResponseStatus != null)
                {
                    Error.ErrorMessage = clearCartResponse.ResponseStatus.Message;
                }
                return false;
            }
            return true;
        }

        public CartItemResponseModel CreateCartItem(CartItemCreateModel cartItem)
        {
            CreateCartItem createCartItem = CatalogCartItemCreate2GhsCreateCartItem(cartItem);
            var request = new RestRequest("cart/items", Method.POST);

            // RequestFormat is set before AddBody because RestSharp chooses the body serialiser
            // from it at that call, which makes the cart item go out as JSON.
            request.RequestFormat = DataFormat.Json;
            request.AddBody(createCartItem);
            AddOrUpdateCartItemResponse itemResponse = _client.Execute<AddOrUpdateCartItemResponse>(request).Data;
            // Success requires a CartItem in the reply. Otherwise Error gets CreateCartItemFailed,
            // and also the service message when the reply has a ResponseStatus.
            if (itemResponse != null && itemResponse.CartItem != null)
            {
                CartItemResponseModel result = new CartItemResponseModel
                {
                    CartItem = GhsCartItem2CatalogCartItem(itemResponse.CartItem),
                    NewTotalAmount = itemResponse.NewTotalAmount
                };
                return result;
            }
            Error.ErrorCode = ErrorKind.CreateCartItemFailed;
            if (itemResponse != null && itemResponse.ResponseStatus != null)
            {
                Error.ErrorMessage = itemResponse.ResponseStatus.Message;
            }
            return null;
        }

        public CartItemResponseModel DeleteCartItem(string cartItemId)
        {
            var request = new RestRequest("cart/items/{id}", Method.DELETE);
            request.AddParameter("id", cartItemId, ParameterType.UrlSegment);

            // Any readable reply counts as success and only the new total is returned, with no
            // cart item. An unreadable reply returns null without touching Error.
            DeleteCartItemResponse deleteItemResponse = _client.Execute<DeleteCartItemResponse>(request).Data;

            if (deleteItemResponse != null)
            {
                CartItemResponseModel result = new CartItemResponseModel
                {
                    NewTotalAmount = deleteItemResponse.NewTotalAmount,
                    CartItem = null
                };
                return result;
            }
            return null;
        }

        public CartItemResponseModel UpdateCartItem(string cartItemId, CartItemUpdateModel cartItemUpdate)
        {
            UpdateCartItem updateCartItem = CatalogCartItemUpdate2GhsUpdateCartItem(cartItemUpdate);
            var request = new RestRequest("cart/items/{id}", Method.PUT);
            request.AddParameter("id", cartItemId, ParameterType.UrlSegment);
            request.RequestFormat = DataFormat.Json;
            request.AddBody(updateCartItem);
            AddOrUpdateCartItemResponse itemResponse = _client.Execute<AddOrUpdateCartItemResponse>(request).Data;
            // As in CreateCartItem, only a response with a CartItem is passed to the mapper.
            if (itemResponse != null && itemResponse.CartItem != null)
            {
                CartItemResponseModel result = new CartItemResponseModel
                {
                    NewTotalAmount = itemResponse.NewTotalAmount,
                    CartItem = GhsCartItem2CatalogCartItem(itemResponse.CartItem)
                };
                return result;
            }
            // Update failures use the same CreateCartItemFailed code as create failures.
            Error.ErrorCode = ErrorKind.CreateCartItemFailed;
            if (itemResponse != null && itemResponse.ResponseStatus != null)
            {
                Error.ErrorMessage = itemResponse.ResponseStatus.Message;
            }
            return null;
        }

        public List<Catalog.RouteModel> GetCartRoutes()
        {
            var request = new RestRequest("cart/routes", Method.GET);

            GetCartRoutesResponse cartRoutesResponse = _client.Execute<GetCartRoutesResponse>(request).Data;
            // Returns null when the reply, its Routes, or the route list is missing or empty.
            if (cartRoutesResponse != null && cartRoutesResponse.Routes != null && cartRoutesResponse.Routes.Count > 0)
            {
                List<Catalog.RouteModel> routes = new List<Catalog.RouteModel>();
                foreach (var route in cartRoutesResponse.Routes)
                {
                    routes.Add(GhsRoute2CatalogRoute(route));
                }
                return routes;
            }
            return null;
        }

        public List<Catalog.ShippingInformationModel> GetCartItemShipping(string cartItemId)
        {
            var request = new RestRequest("cart/items/{id}/shipping", Method.GET);
            request.AddParameter("id", cartItemId, ParameterType.UrlSegment);

            ShippingInformationCartItemResponse shippingResponse = _client.Execute<ShippingInformationCartItemResponse>(request).Data;
            // Unlike the other list methods, an empty Shipments list gives an empty result instead
            // of null. Only a missing reply or missing Shipments gives null.
            if (shippingResponse != null && shippingResponse.Shipments != null)
            {
                List<Catalog.ShippingInformationModel> shipments = new List<Catalog.ShippingInformationModel>();
                foreach (var shippingInfo in shippingResponse.Shipments)
                {
                    shipments.Add(GhsShippingInformationModel2CatalogShippingInformationModel(shippingInfo));
                }
                return shipments;
            }
            return null;
        }

        public OrderResponseModel OrderCart(OrderRequestModel orderRequest)
        {
            PlaceOrderRequest placeOrderRequest = CatalogOrderRequest2GhsPlaceOrderRequest(orderRequest);
            var request = new RestRequest("cart/place-order", Method.POST);

            request.RequestFormat = DataFormat.Json;
            request.AddBody(placeOrderRequest);
            PlaceOrderResponse order = _client.Execute<PlaceOrderResponse>(request).Data;
            // Success requires PlacedOrder in the reply. On failure the message is written only
            // when a ResponseStatus exists, so without one Error.ErrorMessage keeps any earlier
            // text while the code becomes OrderFailed.
            if (order != null && order.PlacedOrder != null)
            {
                return GhsOrderResponse2CatalogOrderResponse(order);
            }
            if (order != null && order.ResponseStatus != null)
            {
                Error.ErrorMessage = order.ResponseStatus.Message;
            }
            Error.ErrorCode = ErrorKind.OrderFailed;
            return null;
        }

        /// <summary>
        /// Posts an order for a list of products and judges the result only by HTTP status. Each
        /// product id is ProductNr and ProductGroup joined by a hyphen, so 123 and 45 give 123-45.
        /// Pickup is true only for DeliveryMethodKind.Pickup.
        /// </summary>
        public int ValnevikOrderProducts(ValnevikOrderRequestModel orderRequest)
        {
            ValnevikPlaceOrderRequest placeOrderRequest = new ValnevikPlaceOrderRequest
            {
                OrderReference = orderRequest.OrderReference,
                Pickup = (orderRequest.DeliveryMethod == DeliveryMethodKind.Pickup),
                CartItems = new List<ValnevikOrderLineRequestModel>()
            };
            foreach (var item in orderRequest.Products)
            {
                placeOrderRequest.CartItems.Add(new ValnevikOrderLineRequestModel
                {
                    ProductId = $"{item.ProductNr}-{item.ProductGroup}",
                    Quantity = Convert.ToInt32(item.Quantity),
                    Characteristics = item.Characteristics
                });
            }

            var request = new RestRequest("valnevik/place-order", Method.POST);
            request.RequestFormat = DataFormat.Json;
            request.AddBody(placeOrderRequest);

            // The reply body is not deserialised, so only StatusCode and StatusDescription are
            // read.
            var result = _client.Execute(request);
            int statusCode = (int)result.StatusCode;
            // Any status from 200 to 399 returns -1, so a redirect such as 302 also counts here.
            // Every other status stores OrderFailed with the status description and returns 0.
            if ((statusCode >= 200) && (statusCode < 400))
            {
                return -1;
            }
            else
            {
                Error.ErrorCode = ErrorKind.OrderFailed;
                Error.ErrorMessage = result.StatusDescription;
                return 0;
            }
        }

        public List<Catalog.ProductModel> ValnevikGetProducts(List<ProductRequestModel> productsRequest)
        {
            // Builds the same hyphenated ids as ValnevikOrderProducts and joins them with commas.
            // For example, 123/45 and 9/1 give 123-45,9-1. An empty request list sends an empty
            // productIds value.
            string productIdsString = string.Join(",", productsRequest.Select(p => $"{p.ProductNr}-{p.ProductGroup}"));

            var request = new RestRequest("valnevik/products", Method.GET);
            request.AddParameter("productIds", productIdsString, ParameterType.QueryString);

            GetProductsResponse productsResponse = _client.Execute<GetProductsResponse>(request).Data;

            if (productsResponse != null && productsResponse.Products != null && productsResponse.Products.Count > 0)
            {
                // Passing true maps results back to Valnevik numbers so callers see the ids they
                // asked for.
                return GetProductsFromProductsResponse(productsResponse, true);
            }
            return null;
        }
    }
}
