/*
 * Models a recurring payment schedule tied to the order that started it, together with the history
 * records it owns. The Order reference is kept consistent with InitialOrderId and with that
 * order's RecurringPayments collection. The history collection sets or clears each history item's
 * RecurringPayment as items are added or removed.
 */
namespace QuaneRex.DAL
{
    
    using System;
    using System.Collections.Generic;
    
    public class RecurringPayment
    {
        public virtual int Id { get; set; }
        public virtual int CycleLength { get; set; }
        public virtual int CyclePeriodId { get; set; }
        public virtual int TotalCycles { get; set; }
        public virtual System.DateTime StartDateUtc { get; set; }
        public virtual bool IsActive { get; set; }
        public virtual bool Deleted { get; set; }
        /// <summary>
        /// This is the foreign key for Order. Storing an id that differs from a loaded Order's Id
        /// first drops that Order, so the key and the reference cannot disagree.
        /// </summary>
        public virtual int InitialOrderId
        {
            get { return _initialOrderId; }
            set
            {
                if (_initialOrderId != value)
                {
                    if (Order != null && Order.Id != value)
                    {
                        Order = null;
                    }
                    _initialOrderId = value;
                }
            }
        }
        private int _initialOrderId;
        public virtual System.DateTime CreatedOnUtc { get; set; }
        public virtual Order Order
        {
            get { return _order; }
            set
            {
                // The field is assigned before FixupOrder runs, because the fixup reads the new
                // Order.
                if (!ReferenceEquals(_order, value))
                {
                    var previousValue = _order;
                    _order = value;
                    FixupOrder(previousValue);
                }
            }
        }
        private Order _order;
        public virtual ICollection<RecurringPaymentHistory> RecurringPaymentHistories
        {
            get
            {
                // The collection is created on first access with FixupRecurringPaymentHistories
                // attached, so callers can always add to it.
                if (_recurringPaymentHistories == null)
                {
                    var newCollection = new FixupCollection<RecurringPaymentHistory>();
                    newCollection.CollectionChanged += FixupRecurringPaymentHistories;
                    _recurringPaymentHistories = newCollection;
                }
                return _recurringPaymentHistories;
            }
            set
            {
                if (!ReferenceEquals(_recurringPaymentHistories, value))
                {
                    // The handler moves only between FixupCollection instances, and histories
                    // already inside a newly assigned collection are not linked back.
                    var previousValue = _recurringPaymentHistories as FixupCollection<RecurringPaymentHistory>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupRecurringPaymentHistories;
                    }
                    _recurringPaymentHistories = value;
                    var newValue = value as FixupCollection<RecurringPaymentHistory>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupRecurringPaymentHistories;
                    }
                }
            }
        }
        private ICollection<RecurringPaymentHistory> _recurringPaymentHistories;
    
        /// <summary>
        /// Moves this payment from the previous order's RecurringPayments to the new one's, with
        /// Contains checks preventing duplicates, then syncs InitialOrderId. Setting Order to null
        /// leaves InitialOrderId at its old value.
        /// </summary>
        private void FixupOrder(Order previousValue)
        {
            if (previousValue != null && previousValue.RecurringPayments.Contains(this))
            {
                previousValue.RecurringPayments.Remove(this);
            }
    
            if (Order != null)
            {
                if (!Order.RecurringPayments.Contains(this))
                {
                    Order.RecurringPayments.Add(this);
                }
                if (InitialOrderId != Order.Id)
                {
                    InitialOrderId = Order.Id;
                }
            }
        }
    
        /// <summary>
        /// Added histories are pointed at this payment. Removed ones are cleared only if they still
        /// point here.
        /// </summary>
        private void FixupRecurringPaymentHistories(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (RecurringPaymentHistory item in e.NewItems)
                {
                    item.RecurringPayment = this;
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (RecurringPaymentHistory item in e.OldItems)
                {
                    if (ReferenceEquals(item.RecurringPayment, this))
                    {
                        item.RecurringPayment = null;
                    }
                }
            }
        }
    }
}
