/*
 * Stands in for a catalog backend that failed to start. It keeps the error it was given and
 * answers every call with null, false or 0 without doing any work. CatalogFactory installs it, so
 * callers must treat those results as no data and read Error for the cause.
 */
using System.Collections.Generic;

namespace Prinevia.Catalog
{
	/// <summary>
	/// Internal, so only code in this assembly, such as CatalogFactory, can create it.
	/// </summary>
	class EmptyCatalogProvider : ICatalogProvider
	{
		/// <summary>
		/// Holds the same ErrorModel instance that the factory exposes.
		/// </summary>
		public ErrorModel Error { get; set; }
		public EmptyCatalogProvider(ErrorModel error)
		{
			this.Error = error;
		}	
		public List<CarManufacturerModel> GetCarManufacturers()
		{
			// List lookups return null, not empty lists, so a caller must check for null before
			// iterating.
			return null;
		}

		public List<CarModelModel> GetCarModels(string manufacturerId)
		{
			return null;
		}

		public List<CarTypeModel> GetCarTypes(string manufacturerId, string modelId)
		{
			return null;
		}

		public CarTypeCompleteModel GetCarTypeComplete(string typeId)
		{
			return null;
		}

		public List<CarTypeCompleteModel> GetCarsByLicenseplate(string licenseplate)
		{
			return null;
		}

		public List<MainCategoryModel> GetCategoriesByCar(string cartypeId)
		{
			return null;
		}

		public List<ProductModel> GetProducts(string carTypeId, string categoryId)
		{
			return null;
		}

		public List<ProductModel> SearchProducts(ProductSearchParametersModel searchParams)
		{
			return null;
		}

		public CartModel GetCartContents()
		{
			return null;
		}

		public bool DeleteCartContents()
		{
			// Clearing the cart signals failure only through this false.
			return false;
		}

		public CartItemResponseModel CreateCartItem(CartItemCreateModel cartItem)
		{
			return null;
		}

		public CartItemResponseModel DeleteCartItem(string cartItemId)
		{
			return null;
		}

		public CartItemResponseModel UpdateCartItem(string cartItemId, CartItemUpdateModel cartItemUpdate)
		{
			return null;
		}

		public List<RouteModel> GetCartRoutes()
		{
			return null;
		}

		public List<ShippingInformationModel> GetCartItemShipping(string cartItemId)
		{
			return null;
		}

		public OrderResponseModel OrderCart(OrderRequestModel orderRequest)
		{
			return null;
		}

		public int ValnevikOrderProducts(ValnevikOrderRequestModel orderRequest)
		{
			// Takes only the request, matching the provider interface, and returns 0 with no side
			// effects.
			return 0;
		}

		public List<ProductModel> ValnevikGetProducts(List<ProductRequestModel> productsRequest)
		{
			return null;
		}
	}
}
