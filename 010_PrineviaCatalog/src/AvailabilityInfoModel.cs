/*
 * Holds a product's stock per warehouse, keyed by warehouse id, and picks out the default
 * warehouse's entry. The constructor starts with an empty id and an empty map, so both getters
 * work before any data is set.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.Catalog
{
	public class AvailabilityInfoModel
	{
		public string DefaultWarehouseId { get; set; }
		public Dictionary<string, WarehouseInfoModel> WarehouseInfo { get; set; }
		public DateTime AvailableForRoute { get; set; }
		
		public AvailabilityInfoModel()
		{
			this.DefaultWarehouseId = string.Empty;
			this.WarehouseInfo = new Dictionary<string, WarehouseInfoModel>();
		}
		
		public WarehouseInfoModel DefaultWarehouse
		{
			get
			{
				// DefaultWarehouseId must not be null here, because Dictionary.ContainsKey throws
				// on a null key.
				if (this.WarehouseInfo.ContainsKey(this.DefaultWarehouseId))
				{
					return this.WarehouseInfo[this.DefaultWarehouseId];
				}
				// A missing id gives a new placeholder with zero stock and a DateTime.MaxValue
				// date, and that placeholder is not added to the dictionary.
				return new WarehouseInfoModel();
			}
		}

        public decimal TotalStock
        {
            get
            {
                // Adds Stock over every warehouse, so an empty dictionary gives 0.
                return this.WarehouseInfo.Sum(x => x.Value.Stock);
            }
        }
    }

}
