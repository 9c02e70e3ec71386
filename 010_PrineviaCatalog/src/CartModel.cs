/*
 * Holds the cart contents and computes the bruto and netto totals anew on every read.
 */
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.Catalog
{
	public class CartModel
	{
		public List<CartItemModel> Items { get; set; }

		public double TotalAmountBruto
		{
			get
			{
				// Each total sums Quantity times price for every item. For example, 2 × 5.0 plus 1
				// × 3.0 gives 13.0, and an empty list gives 0.
				return this.Items.Sum(i => i.Quantity * i.BrutoPrice);
			}
		}

		public double TotalAmountNetto
		{
			get
			{
				return this.Items.Sum(i => i.Quantity * i.NettoPrice);
			}
		}
		
		public CartModel()
		{
			this.Items = new List<CartItemModel>();
		}
		
	}
}
