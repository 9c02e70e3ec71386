/*
 * Declares property-only classes for car and product records from the remote service, with no
 * behaviour of their own. RestSharp fills ProductModel and its nested ProductAttributeModel when
 * it deserialises GetProductsResponse. GhsCatalog then copies a subset of their fields into
 * catalog products, so many properties here are carried but not read there. Changing a property
 * name changes which JSON field RestSharp binds to it.
 */
using System;
using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    internal class HBaseCarModel
    {
        public string ManufacturerId { get; set; }
        public string TypeId { get; set; }
        public string Description { get; set; }
    }

    internal class ManufacturerOeNumber
    {
        public string OeNumber { get; set; }
        public string Manufacturer { get; set; }
    }

    /// <summary>
    /// Service product record deserialised by RestSharp. Only part of it is read by the catalog
    /// mapping; Valnevik supplies the alternate numbering used when mapping for Valnevik lookups.
    /// </summary>
    internal class ProductModel
    {
        /// <summary>
        /// Becomes InternalProductNr in the catalog product.
        /// </summary>
        public string Id { get; set; }
        public string MasterProductId { get; set; }
        /// <summary>
        /// Used as ProductNr only when ArticleNo is null or empty.
        /// </summary>
        public string AlfaCode { get; set; }
        public string ArticleNo { get; set; }
        public string Name { get; set; }
        public string CommercialName { get; set; }
        public string Description { get; set; }
        public string ShortDescription { get; set; }
        public string LongDescription { get; set; }
        public string BrandName { get; set; }
        public string BrandId { get; set; }
        public string ProductGroup { get; set; }
        /// <summary>
        /// The catalog mapping reads ProductGroupId as the product group, not the ProductGroup text
        /// above.
        /// </summary>
        public string ProductGroupId { get; set; }
        public List<string> EanCodes { get; set; }
        /// <summary>
        /// Each string becomes one image URL. The mapping needs a non-null list.
        /// </summary>
        public List<string> Images { get; set; }
        public List<DocumentModel> Documents { get; set; }
        /// <summary>
        /// Each attribute becomes one product property. The mapping needs a non-null list.
        /// </summary>
        public List<ProductAttributeModel> ProductAttributes { get; set; }
        public bool IsGaik { get; set; }
        public bool CanBackorder { get; set; }
        /// <summary>
        /// Both prices are cast to decimal when mapped.
        /// </summary>
        public double NettoPrice { get; set; }
        public double BrutoPrice { get; set; }
        public int UnitsPerSale { get; set; }
        public int QuantityLinkedWarehouse { get; set; }
        /// <summary>
        /// The mapping subtracts QuantityLinkedWarehouse from this value to get stock elsewhere.
        /// The result is non-negative only when this total is at least the linked count.
        /// </summary>
        public int QuantityAllWarehouses { get; set; }
        public double DepositFee { get; set; }
        public double EnvironmentalTax { get; set; }
        public double RemovalFee { get; set; }
        public Dictionary<string, string> GroupDiscounts { get; set; }
        public bool HasCharacteristic { get; set; }
        public string CountryCode { get; set; }
        /// <summary>
        /// Converted with ToLocalTime when mapped, as is AvailableNextRoute.
        /// </summary>
        public DateTime AvailableLinkedWarehouse { get; set; }
        public DateTime AvailableNextRoute { get; set; }
        public bool IsNextRoute { get; set; }
        public bool IsInPromotion { get; set; }
        public bool IsNettoPriceProvided { get; set; }
        public bool IsRouteInfoProvided { get; set; }
        public bool IsKnownProduct { get; set; }
        public int Relevance { get; set; }
        public string BrandLabel { get; set; }
        public int SortOrder { get; set; }
        public int Origin { get; set; }
        public bool HasSetParts { get; set; }
        public SetPartModel SetParts { get; set; }
        public List<string> RentalProductIds { get; set; }
        public bool IsRentalProduct { get; set; }
        public bool IsLeisureProduct { get; set; }
        public string IsLeisureProductText { get; set; }
        public bool HasCompatibleCars { get; set; }
        public HbaseProductInfoModel Hbase { get; set; }
        /// <summary>
        /// When its ProductId is non-empty and the mapping is asked for Valnevik numbers, ProductId
        /// and ProductGroupId replace the product number and group.
        /// </summary>
        public HbaseProductInfoModel Valnevik { get; set; }
        public List<ManufacturerOeNumber> OeNumbers { get; set; }
        public List<RelevantProductModel> RelevantProducts { get; set; }
    }

    internal class ProductAssetMap
    {
        public string GroupId { get; set; }
        public List<int> Coordinates { get; set; }
        public int Index { get; set; }
        public bool IsText { get; set; }
        public bool IsAvailable { get; set; }
    }

    internal class ProductAttributeModel
    {
        public string Name { get; set; }
        public string ShortName { get; set; }
        public string Value { get; set; }
        public string Unit { get; set; }
        /// <summary>
        /// Becomes PropertyId of the catalog property.
        /// </summary>
        public string Id { get; set; }
    }

    internal class RelevantProductModel
    {
        public string Id { get; set; }
        public int Priority { get; set; }
    }
}
