/*
 * Contract for a catalogue source: it looks up cars by manufacturer, model and type or by licence
 * plate, lists categories and products, and runs a cart through to an order. Error is a read-write
 * property kept beside these calls. What it holds after a call depends on the implementation.
 */
using System.Collections.Generic;

namespace Prinevia.Catalog
{
	internal interface ICatalogProvider
	{
		ErrorModel Error { get; set; }
		List<CarManufacturerModel> GetCarManufacturers();
		List<CarModelModel> GetCarModels(string manufacturerId);
		List<CarTypeModel> GetCarTypes(string manufacturerId, string modelId);
		CarTypeCompleteModel GetCarTypeComplete(string typeId);
		List<CarTypeCompleteModel> GetCarsByLicenseplate(string licenseplate);
		List<MainCategoryModel> GetCategoriesByCar(string carTypeId);
		List<ProductModel> GetProducts(string carTypeId, string categoryId);
		List<ProductModel> SearchProducts(ProductSearchParametersModel searchParams);
		CartModel GetCartContents();
		bool DeleteCartContents();
		CartItemResponseModel CreateCartItem(CartItemCreateModel cartItem);
		CartItemResponseModel DeleteCartItem(string cartItemId);
		CartItemResponseModel UpdateCartItem(string cartItemId, CartItemUpdateModel cartItemUpdate);
		List<RouteModel> GetCartRoutes();
		List<ShippingInformationModel> GetCartItemShipping(string cartItemId);
		OrderResponseModel OrderCart(OrderRequestModel orderRequest);
		/// <summary>
		/// Returns a plain int, unlike OrderCart, which returns a response model.
		/// </summary>
		int ValnevikOrderProducts(ValnevikOrderRequestModel orderRequest);
		List<ProductModel> ValnevikGetProducts(List<ProductRequestModel> productsRequest);
	}
}
