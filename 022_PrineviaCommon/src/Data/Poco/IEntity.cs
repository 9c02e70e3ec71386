/*
 * An entity that carries its own EntityState and can accept changes or mark itself removed.
 */
namespace Prinevia.Common.Data.Poco
{
    public interface IEntity
    {
        EntityState State { get; set; }
        void AcceptChanges();
        void MarkAsRemoved();
    }
}
