/*
 * Records a placed order: who placed it, when, under which session, the original request, its
 * total and its items.
 */
using System;
using System.Collections.Generic;

namespace Prinevia.Catalog
{
	public class PlacedOrderModel
	{
		public string Id { get; set; }
		public DateTime PlacedOn { get; set; }
		public string UserName { get; set; }
		public string SessionId { get; set; }
		public OrderRequestModel OrderRequest { get; set; }
		public double TotalAmount { get; set; }
		public List<CartItemModel> Items { get; set; }

		public PlacedOrderModel()
		{
			// Items starts empty, and TotalAmount is stored rather than computed from Items as
			// CartModel's totals are.
			this.Items = new List<CartItemModel>();
		}
	}

}
