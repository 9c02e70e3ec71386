/*
 * Lifecycle states of a tracked entity, with values 0 to 3 in member order.
 */
namespace Prinevia.Common.Data.Poco
{
    public enum EntityState
    {
        Created,
        Unchanged,
        Modified,
        Removed
    }
}
