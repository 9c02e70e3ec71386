/*
 * BindingList that raises a cancellable event before each remove, insert and replace. A handler
 * vetoes the change by setting Cancel to true. Only when no handler cancels does the base list
 * change and raise its own notifications. The three nested event-args classes share Cancel and
 * Item from one base.
 */
using System;
using System.ComponentModel;

namespace Prinevia.Common.ViewModel
{
    /// <summary>
    /// The extended binding list creates a list that allows to handle modifications of the collection. Signals are send
    /// when the collection tries to add, modify or remove an item.
    /// </summary>
    /// <typeparam name="T">Type of ViewModels in the list.</typeparam>
    public class ExtendedBindingList<T> : BindingList<T>
    {
        public event EventHandler<BeforeRemoveItemEventArgs> BeforeRemoveItem;
        public event EventHandler<BeforeInsertItemEventArgs> BeforeInsertItem;
        public event EventHandler<BeforeSetItemEventArgs> BeforeSetItem;

        /// <summary>
        /// Item is the element about to be removed. With no subscribers no args are created and the
        /// removal goes straight through.
        /// </summary>
        protected override void RemoveItem(int index)
        {
            if (BeforeRemoveItem != null)
            {
                BeforeRemoveItemEventArgs eventArgs = new BeforeRemoveItemEventArgs();
                eventArgs.Item = this[index];

                BeforeRemoveItem(this, eventArgs);

                if (eventArgs.Cancel) return;
            }

            base.RemoveItem(index);
        }

        protected override void InsertItem(int index, T item)
        {
             // Args are built even without subscribers; Cancel then stays false, so the insert
             // proceeds.
             BeforeInsertItemEventArgs eventArgs = new BeforeInsertItemEventArgs();
             eventArgs.Item = item;

            if (BeforeInsertItem != null) BeforeInsertItem(this, eventArgs);

            if (eventArgs.Cancel) return;

            base.InsertItem(index, item);
        }

        protected override void SetItem(int index, T item)
        {
            BeforeSetItemEventArgs eventArgs = new BeforeSetItemEventArgs();
            // Item is the element currently at index, not the incoming replacement.
            eventArgs.Item = this[index];

            if (BeforeSetItem != null) BeforeSetItem(this, eventArgs);

            if (eventArgs.Cancel) return;

            base.SetItem(index, item);
        }

        #region BeforeActionItemEventArgs
        public class BeforeActionItemEventArgs : EventArgs
        {
            public bool Cancel { get; set; }

            public T Item { get; set; }
        };

        public class BeforeRemoveItemEventArgs : BeforeActionItemEventArgs
        {
        };

        public class BeforeInsertItemEventArgs : BeforeActionItemEventArgs
        {
        };

        public class BeforeSetItemEventArgs : BeforeActionItemEventArgs
        {
        };
        #endregion
    }
}
