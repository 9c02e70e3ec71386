/*
 * Delivery choices, where TakeAway is an alias that shares Pickup's value of 1.
 */
namespace Prinevia.Catalog
{
	public enum DeliveryMethodKind
	{
		Delivered = 0,
		Pickup,
		TakeAway = Pickup
	}
}
