/*
 * An observable collection that ignores duplicate inserts and clears item by item.
 */
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace QuaneRex.DAL
{
    public class FixupCollection<T> : ObservableCollection<T>
    {
        /// <summary>
        /// Individual removals raise Remove events listing the old items, which the fixup handlers
        /// need.
        /// </summary>
        protected override void ClearItems()
        {
            new List<T>(this).ForEach(t => Remove(t));
        }

        protected override void InsertItem(int index, T item)
        {
            if (!Contains(item))
            {
                base.InsertItem(index, item);
            }
        }
    }
}
