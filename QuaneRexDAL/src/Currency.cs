/*
 * Holds a currency's settings and keeps each customer's Currency pointer in step with the
 * Customers collection. The collection is created on first read with FixupCustomers attached to
 * its CollectionChanged notifications, and assigning a new FixupCollection moves that handler
 * over.
 */
using System;
using System.Collections;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class Currency
    {
        private ICollection<Customer> _customers;
    
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual string CurrencyCode { get; set; }
        public virtual decimal Rate { get; set; }
        public virtual string DisplayLocale { get; set; }
        public virtual string CustomFormatting { get; set; }
        public virtual bool Published { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual System.DateTime CreatedOnUtc { get; set; }
        public virtual System.DateTime UpdatedOnUtc { get; set; }
    
        public virtual ICollection<Customer> Customers
        {
            get
            {
                if (_customers == null)
                {
                    var newCollection = new FixupCollection<Customer>();
                    newCollection.CollectionChanged += FixupCustomers;
                    _customers = newCollection;
                }
                return _customers;
            }
            set
            {
                // Same-instance assignment is ignored. A value that is not a FixupCollection gets
                // no handler, and customers already in either collection are not touched by the
                // swap.
                if (!ReferenceEquals(_customers, value))
                {
                    var previousValue = _customers as FixupCollection<Customer>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupCustomers;
                    }
                    _customers = value;
                    var newValue = value as FixupCollection<Customer>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupCustomers;
                    }
                }
            }
        }
    
        /// <summary>
        /// Added customers are pointed at this currency. Removed ones are cleared only if they
        /// still point here. So a customer first added to currency B's collection, which sets its
        /// Currency to B, and then removed from this one keeps B.
        /// </summary>
        private void FixupCustomers(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (Customer item in e.NewItems)
                {
                    item.Currency = this;
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (Customer item in e.OldItems)
                {
                    if (ReferenceEquals(item.Currency, this))
                    {
                        item.Currency = null;
                    }
                }
            }
        }
    }
}
