/*
 * A binding list of view models that remembers deletions. Items that are removed, cleared or
 * replaced are marked removed and kept in a side list, unless they are still in the Created state.
 * GetChanges returns every current item that is not Unchanged, followed by the removed items.
 * HasChanges tests that list, and AcceptChanges resets each current item and forgets the removals.
 */
using System.Collections.Generic;
using System.Linq;
using System.Linq.Expressions;

namespace Prinevia.Common.ViewModel
{
    public class ViewModelCollection<T> : ExtendedBindingList<T> where T : IViewModel
    {
        /// <summary>
        /// Holds items taken out of the list that still need deleting; it is emptied only by
        /// AcceptChanges.
        /// </summary>
        private List<T> m_removedItems = new List<T>();

        protected override void InsertItem(int index, T item)
        {
            base.InsertItem(index, item);
        }

        protected override void RemoveItem(int index)
        {
            T item = this.Items[index];
            // Items still in the Created state are dropped outright, since they were never saved and
            // have nothing to delete.
            if (item.State != ViewModelState.Created)
            {
                item.MarkAsRemoved();
                m_removedItems.Add(item);
            }
            base.RemoveItem(index);
        }

        protected override void ClearItems()
        {
            // Applies the same Created rule as RemoveItem to every item before the base list
            // empties.
            foreach (T item in this.Items)
            {
                if (item.State != ViewModelState.Created)
                {
                    item.MarkAsRemoved();
                    m_removedItems.Add(item);
                }
            }
            base.ClearItems();
        }

        protected override void SetItem(int index, T item)
        {
            // The replaced item follows the same rule as in RemoveItem.
            T oldItem = this.Items[index];
            if (oldItem.State != ViewModelState.Created)
            {
                oldItem.MarkAsRemoved();
                m_removedItems.Add(oldItem);
            }
            base.SetItem(index, item);
        }

        /// <summary>
        /// Removed items are forgotten without AcceptChanges being called on them.
        /// </summary>
        public virtual void AcceptChanges()
        {
            foreach (T item in this.Items)
            {
                item.AcceptChanges();
            }
            m_removedItems.Clear();
        }

        public List<T> GetChanges()
        {
            List<T> list = new List<T>();
            // Created items count as changes here, since only Unchanged is excluded.
            List<T> listChanged = (from item in this.Items where item.State != ViewModelState.Unchanged select item).ToList();
            list.AddRange(listChanged);

            list.AddRange(m_removedItems);
            return list;
        }

        /// <summary>
        /// Each item goes through Add and therefore through InsertItem, one at a time.
        /// </summary>
        public void AddRange(List<T> Items)
        {
            foreach (T item in Items)
            {
                this.Add(item);
            }
        }

        public bool HasChanges
        {
            // Builds the full change list on every read, so cost grows with collection size.
            get { return this.GetChanges().Count > 0; }
        }
    }
}
