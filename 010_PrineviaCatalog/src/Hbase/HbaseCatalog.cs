/*
 * Implements ICatalogProvider on top of two SOAP proxies. The Kenteken proxy returns car codes for
 * a licenseplate string, and the WsHbase proxy returns DataSets of brands, models, types, category
 * groups and articles. Each public method builds a proxy, calls the service and reads only the
 * first table. It passes the rows through the row mappers (CarBrand, CarModel, CarType, MainGroup,
 * SubGroup, Article) and copies them into catalogue models. Car type ids travel between calls as
 * text: GetCarTypes and GetCarsByLicenseplate produce them, and GetCategoriesByCar and GetProducts
 * parse them back with CarId.fromString.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Prinevia.Catalog.Hbase;
using Prinevia.Common;

namespace Prinevia.Catalog.Hbase
{
    internal class HbaseCatalog : ICatalogProvider
    {
        #region Properties

        public ErrorModel Error { get; set; }

        #endregion

        #region Private members

        /// <summary>
        /// Held by reference, not copied. The constructor may write DefaultLocale into it, and
        /// every proxy built later reads its URLs, locale and customer values.
        /// </summary>
        private SettingsHbaseCatalog _settings;

        #endregion

        #region Constructor

        public HbaseCatalog(SettingsHbaseCatalog settings)
        {
            _settings = settings;
            this.Error = new ErrorModel();

            // DefaultLocale is written onto the settings object itself, so any caller holding the
            // same instance sees the default too. The value also drives the URL rewrite in
            // GetWsWsHbase.
            if (string.IsNullOrEmpty(_settings.DefaultLocale))
            {
                // Default = NL, in app.config default nl
                _settings.DefaultLocale = "nl-NL";
            }
        }

        #endregion

        #region Functions

        /// <summary>
        /// Builds a fresh proxy on every call, pointed at WsKentekenUrl; no proxy is cached between
        /// methods.
        /// </summary>
        private wsHbaseKenteken.Kenteken GetWsKenteken()
        {
            wsHbaseKenteken.Kenteken ws = new wsHbaseKenteken.Kenteken();
            ws.Url = _settings.WsKentekenUrl;
            return ws;
        }

        private wsHbaseWsHbase.WsHbase GetWsWsHbase()
        {
            wsHbaseWsHbase.WsHbase ws = new wsHbaseWsHbase.WsHbase();
            // Every nl-NL occurrence in WsHbaseUrl is replaced by DefaultLocale, so with de-DE
            // that segment becomes de-DE, and a URL without nl-NL is used unchanged. Replace
            // throws NullReferenceException if WsHbaseUrl is null.
            ws.Url = _settings.WsHbaseUrl.Replace("nl-NL", _settings.DefaultLocale);
            return ws;
        }

        #endregion

        #region ICatalogProvider Members

        /// <summary>
        /// Returns null when the service gives no DataSet or no tables, and an empty list when the
        /// first table has no rows.
        /// </summary>
        public List<CarManufacturerModel> GetCarManufacturers()
        {
            System.Data.DataSet ds = GetWsWsHbase().CarBrandExt();
            if (ds != null && ds.Tables != null && ds.Tables.Count > 0)
            {
                List<CarManufacturerModel> cm = new List<CarManufacturerModel>();
                foreach (DataRow r in ds.Tables[0].Rows)
                {
                    CarBrand cb = CarBrand.fromDataRow(r);
                    if (cb != null)
                    {
                        // Merk becomes ManufacturerId, the value GetCarModels and GetCarTypes take
                        // as manufacturerId.
                        cm.Add(new CarManufacturerModel
                        {
                            ManufacturerId = cb.Merk,
                            Description = cb.Omschrijving,
                            ContinentCode = cb.ContinentCode
                        });
                    }
                }
                return cm;
            }
            return null;
        }

        /// <summary>
        /// Follows the same null versus empty-list rule as GetCarManufacturers; manufacturerId is
        /// passed to the service unchanged.
        /// </summary>
        public List<CarModelModel> GetCarModels(string manufacturerId)
        {
            System.Data.DataSet ds = GetWsWsHbase().CarModel(manufacturerId);
            if (ds != null && ds.Tables != null && ds.Tables.Count > 0)
            {
                List<CarModelModel> models = new List<CarModelModel>();
                foreach (DataRow r in ds.Tables[0].Rows)
                {
                    CarModel carModel = CarModel.fromDataRow(r);
                    if (carModel != null)
                    {
                        // Tussenmenu becomes ModelId as text, and GetCarTypes converts it back, so
                        // an id round-trips: 42 becomes "42" and back to 42.
                        models.Add(new CarModelModel
                        {
                            ModelId = carModel.Tussenmenu.ToString(),
                            Description = carModel.Omschrijving,
                            Remark = carModel.Opmerking,
                            ProductionFromMonth = carModel.LooptijdVanMaand,
                            ProductionFromYear = carModel.LooptijdVanJaar,
                            ProductionToMonth = carModel.LooptijdTotMaand,
                            ProductionToYear = carModel.LooptijdTotJaar,
                        });
                    }
                }
                return models;
            }
            return null;
        }

        public List<CarTypeModel> GetCarTypes(string manufacturerId, string modelId)
        {
            // modelId must be numeric text: Convert.ToInt32 throws FormatException on other text,
            // and a null modelId becomes 0.
            System.Data.DataSet ds = GetWsWsHbase().CarType(manufacturerId, Convert.ToInt32(modelId));
            if (ds != null && ds.Tables != null && ds.Tables.Count > 0)
            {
                List<CarTypeModel> types = new List<CarTypeModel>();
                foreach (DataRow r in ds.Tables[0].Rows)
                {
                    CarType ct = CarType.fromDataRow(r);
                    if (ct != null)
                    {
                        // TypeId joins brand code and type number with a space, for example "VW
                        // 123". CarId.fromString strips the space again, so GetCategoriesByCar and
                        // GetProducts accept this id.
                        types.Add(new CarTypeModel
                        {
                            TypeId = string.Format("{0} {1}", ct.CarId.MerkKode, ct.CarId.TypeKode),
                            Description = ct.Omschrijving,
                            Remark = ct.Opmerking,
                            ProductionFromMonth = ct.LooptijdVanMaand,
                            ProductionFromYear = ct.LooptijdVanJaar,
                            ProductionToMonth = ct.LooptijdTotMaand,
                            ProductionToYear = ct.LooptijdTotJaar,
                        });
                    }
                }
                return types;
            }
            return null;
        }

        public CarTypeCompleteModel GetCarTypeComplete(string typeId)
        {
            // not implemented
            return null;
        }

        /// <summary>
        /// Describes one car type from the first returned row only. TypeId here has no space, for
        /// example "VW123", which parses to the same CarId as "VW 123". Omschrijving fills Model
        /// and Opmerking fills Type.
        /// </summary>
        private CarTypeCompleteModel GetCarTypeFromCarId(CarId cid)
        {
            System.Data.DataSet ds = GetWsWsHbase().CarTypeDescription(cid.MerkKode, cid.TypeKode);
            // Unlike the list methods, this also requires at least one row, because Rows[0] is
            // read directly.
            if (ds != null && ds.Tables != null && ds.Tables.Count > 0 && ds.Tables[0].Rows.Count > 0)
            {
                CarType ct = CarType.fromDataRow(ds.Tables[0].Rows[0]);
                return new CarTypeCompleteModel()
                {
                    TypeId = string.Format("{0}{1}", ct.CarId.MerkKode, ct.CarId.TypeKode),
                    Manufacturer = ct.MerkOmschrijving,
                    ProductionFromMonth = ct.LooptijdVanMaand,
                    ProductionFromYear = ct.LooptijdVanJaar,
                    ProductionToMonth = ct.LooptijdTotMaand,
                    ProductionToYear = ct.LooptijdTotJaar,
                    Model = ct.Omschrijving,
                    Type = ct.Opmerking
                };
            }
            return null;
        }

        /// <summary>
        /// Returns null when the Kenteken reply is null or empty, and an empty list when no entry
        /// resolves. Each resolving entry adds one CarTypeCompleteModel.
        /// </summary>
        public List<CarTypeCompleteModel> GetCarsByLicenseplate(string licenseplate)
        {
            string s = GetWsKenteken().ReturnHbaseKode(licenseplate);
            if (!string.IsNullOrEmpty(s))
            {
                List<CarTypeCompleteModel> carTypes = new List<CarTypeCompleteModel>();

                // The reply is a ';'-separated list, so "VW123;VW124" gives two lookups. Each
                // lookup is a separate CarTypeDescription call on a new proxy.
                string[] ss = s.Split(';');
                foreach (string c in ss)
                {
                    // Digit-free or empty entries give null and are skipped. An entry with letters
                    // after its digits makes fromString throw instead.
                    CarId cid = CarId.fromString(c);
                    if (cid != null)
                    {
                        CarTypeCompleteModel ctcm = GetCarTypeFromCarId(cid);
                        if (ctcm != null)
                        {
                            carTypes.Add(ctcm);
                        }
                    }
                }
                return carTypes;
            }
            return null;
        }

        public List<MainCategoryModel> GetCategoriesByCar(string carTypeId)
        {
            // One proxy serves both the main group and the subgroup call.
            wsHbaseWsHbase.WsHbase ws = GetWsWsHbase();
            CarId cid = CarId.fromString(carTypeId);
            if (cid != null)
            {
                System.Data.DataSet ds = ws.MainGroupDescriptions(cid.MerkKode, cid.TypeKode, 0);
                if (ds != null && ds.Tables != null && ds.Tables.Count > 0)
                {
                    // Keyed and sorted by Hoofdgroep, so main categories come out in ascending
                    // number order whatever the service order. A repeated Hoofdgroep makes Add
                    // throw ArgumentException.
                    SortedDictionary<int, MainGroup> dicMainGroup = new SortedDictionary<int, MainGroup>();
                    foreach (DataRow r in ds.Tables[0].Rows)
                    {
                        MainGroup mg = MainGroup.fromDataRow(r);
                        if (mg != null)
                        {
                            dicMainGroup.Add(mg.Hoofdgroep, mg);
                        }
                    }

                    List<SubGroup> sgs = new List<SubGroup>();
                    // The subgroup call is optional: if it returns no tables, each main category
                    // is still returned with an empty Categories list.
                    ds = ws.SecondairySubgroep(cid.MerkKode, cid.TypeKode);
                    if (ds != null && ds.Tables != null && ds.Tables.Count > 0)
                    {
                        foreach (DataRow r in ds.Tables[0].Rows)
                        {
                            SubGroup sg = SubGroup.fromDataRow(r);
                            if (sg != null)
                            {
                                sgs.Add(sg);
                            }
                        }
                    }

                    List<MainCategoryModel> mcms = new List<MainCategoryModel>();
                    foreach (MainGroup mg in dicMainGroup.Values)
                    {
                        MainCategoryModel mcm = new MainCategoryModel()
                        {
                            MainCategoryId = mg.Hoofdgroep.ToString(),
                            Description = mg.Omschrijving,
                            Categories = new List<CategoryModel>(),
                        };

                        // Subgroups keep the service row order within their main group. Subgroups
                        // whose Hoofdgroep has no main group row are dropped. Each main group
                        // scans the whole subgroup list.
                        foreach (SubGroup sg in sgs.Where(x => x.Hoofdgroep == mg.Hoofdgroep))
                        {
                            // ContainsProducts is set to true for every subgroup without any
                            // product lookup.
                            mcm.Categories.Add(new CategoryModel
                            {
                                CategoryId = sg.Subgroep.ToString(),
                                Description = sg.Omschrijving,
                                ContainsProducts = true
                            });
                        }

                        mcms.Add(mcm);
                    }

                    return mcms;
                }
            }
            return null;
        }

        public List<ProductModel> GetProducts(string carTypeId, string subgroepId)
        {
            wsHbaseWsHbase.WsHbase ws = GetWsWsHbase();
            CarId cid = CarId.fromString(carTypeId);
            if (cid != null)
            {
                // subgroepId must be numeric text for Convert.ToInt32, which a CategoryId from
                // GetCategoriesByCar is. Debiteurnr and MijngrossierId from the settings go with
                // every article request.
                System.Data.DataSet ds = ws.ArtVerknPrio(cid.MerkKode, cid.TypeKode, Convert.ToInt32(subgroepId), _settings.Debiteurnr, _settings.MijngrossierId);
                if (ds != null && ds.Tables != null && ds.Tables.Count > 0)
                {
                    List<ProductModel> ppms = new List<ProductModel>();

                    foreach (DataRow r in ds.Tables[0].Rows)
                    {
                        // Article.fromDataRow chooses its column layout from the table, and rows
                        // in the Artnr layout produce zero prices here.
                        Article a = Article.fromDataRow(r);
                        if (a != null)
                        {
                            ProductModel pm = new ProductModel
                            {
                                InternalProductNr = a.InternNr.ToString(),
                                ProductNr = a.ArticleRef,
                                ProductGroup = a.Artikelgroep.ToString(),
                                Description = a.ArticleDescr,
                                Manufacturer = a.Manufacturer,
                                PriceInfo = new List<PriceInfoModel>
                                {
                                    new PriceInfoModel
                                    {
                                        // Each product gets exactly one price entry, built from
                                        // GrossPrice and NettPrice.
                                        GrossPrice = a.GrossPrice,
                                        NettoPrice = a.NettPrice,
                                    }
                                },
                                Properties = new List<ProductPropertyModel>
                                {
                                    new ProductPropertyModel
                                    {
                                        // All six properties are attached even when their values
                                        // are empty. Only POP has description texts; the other
                                        // entries use their source field name as PropertyId.
                                        PropertyId = "POP",
                                        Description = "popcode",
                                        ShortDescription = "popcode",
                                        Value = a.pop,
                                    },
                                    new ProductPropertyModel
                                    {
                                        PropertyId = "LinkRem1",
                                        Description = "",
                                        ShortDescription = "",
                                        Value = a.LinkRem1,
                                    },
                                    new ProductPropertyModel
                                    {
                                        PropertyId = "LinkRem2",
                                        Description = "",
                                        ShortDescription = "",
                                        Value = a.LinkRem2,
                                    },
                                    new ProductPropertyModel
                                    {
                                        PropertyId = "ArticleRem1",
                                        Description = "",
                                        ShortDescription = "",
                                        Value = a.ArticleRem1,
                                    },
                                    new ProductPropertyModel
                                    {
                                        PropertyId = "ArticleRem2",
                                        Description = "",
                                        ShortDescription = "",
                                        Value = a.ArticleRem2,
                                    },
                                    new ProductPropertyModel
                                    {
                                        PropertyId = "ArticleRem3",
                                        Description = "",
                                        ShortDescription = "",
                                        Value = a.ArticleRem3,
                                    }
                                }
                            };
                            ppms.Add(pm);
                        }
                    }
                    // An empty first table gives an empty list. No tables, or a carTypeId without
                    // digits, gives null.
                    return ppms;
                }
            }
            return null;
        }

        public List<ProductModel> SearchProducts(ProductSearchParametersModel searchParams)
        {
            // not used
            return null;
        }

        public CartModel GetCartContents()
        {
            // not used
            return null;
        }

        public bool DeleteCartContents()
        {
            // not used
            return false;
        }

        public CartItemResponseModel CreateCartItem(CartItemCreateModel cartItem)
        {
            // not used
            return null;
        }

        public CartItemResponseModel DeleteCartItem(string cartItemId)
        {
            // not used
            return null;
        }

        public CartItemResponseModel UpdateCartItem(string cartItemId, CartItemUpdateModel cartItemUpdate)
        {
            // not used
            return null;
        }

        public List<RouteModel> GetCartRoutes()
        {
            // not used
            return null;
        }

        public List<ShippingInformationModel> GetCartItemShipping(string cartItemId)
        {
            // not used
            return null;
        }

        public OrderResponseModel OrderCart(OrderRequestModel orderRequest)
        {
            // not used
            return null;
        }

        #region Valnevik
        
        public int ValnevikOrderProducts(ValnevikOrderRequestModel orderRequest)
        {
            // not used
            return -1;
        }

        public List<ProductModel> ValnevikGetProducts(List<ProductRequestModel> productsRequest)
        {
            // not used
            return null;
        }

        #endregion
        
        #endregion
    }
}
