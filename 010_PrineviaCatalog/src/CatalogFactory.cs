/*
 * Picks a catalog backend from the type of settings passed in and forwards every catalog, cart and
 * order call to it. Each constructor builds the backend and copies its Error. If that error is
 * anything other than NoError, the constructor swaps in an EmptyCatalogProvider that carries the
 * same error, so later calls return null, false or 0 without reaching the failed backend. This
 * class sets Error only in its constructors, so callers should check it right after construction,
 * because an empty result gives no cause of its own.
 */
using Prinevia.Catalog.Ghs;
using Prinevia.Catalog.Hbase;
using System.Collections.Generic;

namespace Prinevia.Catalog
{
	public class CatalogFactory
	{
		/// <summary>
		/// Chosen once in the constructor; the public methods delegate to it with no checks of
		/// their own.
		/// </summary>
		ICatalogProvider _provider;
		
		public ErrorModel Error { get; set; }

		public CatalogFactory(SettingsGhsCatalog settings)
		{
			_provider = new GhsCatalog(settings);
			// Relies on the backend's constructor setting Error; a null Error here would throw on
			// the next line.
			this.Error = _provider.Error;
			if (Error.ErrorCode != ErrorKind.NoError)
			{
				// The factory and the fallback now share the same ErrorModel instance.
				_provider = new EmptyCatalogProvider(Error);
			}
		}

		public CatalogFactory(SettingsHbaseCatalog settings)
		{
			_provider = new HbaseCatalog(settings);
			this.Error = _provider.Error;
			if (Error.ErrorCode != ErrorKind.NoError)
			{
				_provider = new EmptyCatalogProvider(Error);
			}
		}
		
		/// <summary>
		/// Like every lookup here, this returns null rather than an empty list after a failed
		/// start.
		/// </summary>
		public List<CarManufacturerModel> GetCarManufacturers()
		{
			return _provider.GetCarManufacturers();
		}

		public List<CarModelModel> GetCarModels(string manufacturerId)
		{
			return _provider.GetCarModels(manufacturerId);
		}

		public List<CarTypeModel> GetCarTypes(string manufacturerId, string modelId)
		{
			return _provider.GetCarTypes(manufacturerId, modelId);
		}

		public CarTypeCompleteModel GetCarTypeComplete(string typeId)
		{
			return _provider.GetCarTypeComplete(typeId);
		}

		public List<CarTypeCompleteModel> GetCarsByLicenseplate(string licenseplate)
		{
			return _provider.GetCarsByLicenseplate(licenseplate);
		}

		public List<MainCategoryModel> GetCategoriesByCar(string carTypeId)
		{
			return _provider.GetCategoriesByCar(carTypeId);
		}

		public List<ProductModel> GetProducts(string carTypeId, string categoryId)
		{
			return _provider.GetProducts(carTypeId, categoryId);
		}

		public List<ProductModel> SearchProducts(ProductSearchParametersModel searchParams)
		{
			return _provider.SearchProducts(searchParams);
		}

		// Cart

		public CartModel GetCartContents()
		{
			return _provider.GetCartContents();
		}

		public bool DeleteCartContents()
		{
			// Returns false after a failed start.
			return _provider.DeleteCartContents();
		}

		public CartItemResponseModel CreateCartItem(CartItemCreateModel cartItem)
		{
			return _provider.CreateCartItem(cartItem);
		}

		public CartItemResponseModel DeleteCartItem(string cartItemId)
		{
			return _provider.DeleteCartItem(cartItemId);
		}

		public CartItemResponseModel UpdateCartItem(string cartItemId, CartItemUpdateModel cartItemUpdate)
		{
			return _provider.UpdateCartItem(cartItemId, cartItemUpdate);
		}

		public List<RouteModel> GetCartRoutes()
		{
			return _provider.GetCartRoutes();
		}

		public List<ShippingInformationModel> GetCartItemShipping(string cartItemId)
		{
			return _provider.GetCartItemShipping(cartItemId);
		}

		public OrderResponseModel OrderCart(OrderRequestModel orderRequest)
		{
			return _provider.OrderCart(orderRequest);
		}

		public int ValnevikOrderProducts(string mgid, ValnevikOrderRequestModel orderRequest)
		{
			// Returns the provider's int result, which is 0 after a failed start.
			return _provider.ValnevikOrderProducts(orderRequest);
		}

		public List<ProductModel> ValnevikGetProducts(List<ProductRequestModel> productsRequest)
		{
			return _provider.ValnevikGetProducts(productsRequest);
		}
	}
}
