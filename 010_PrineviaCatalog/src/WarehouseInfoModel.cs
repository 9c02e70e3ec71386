/*
 * Holds the stock and availability date for one warehouse.
 */
using System;

namespace Prinevia.Catalog
{
	public class WarehouseInfoModel
	{
		public decimal Stock { get; set; }
		public DateTime AvailabilityDate { get; set; }
		
		public WarehouseInfoModel()
		{
			// These defaults are what AvailabilityInfoModel.DefaultWarehouse returns when the
			// default id is missing.
			this.Stock = decimal.Zero;
			this.AvailabilityDate = DateTime.MaxValue;
		}
	}
}
