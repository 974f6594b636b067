/*
 * Holds a customer role and keeps its three associations consistent from both ends in memory. Each
 * collection property lazily creates a FixupCollection and hooks a handler to its
 * CollectionChanged event, and that handler updates the other side whenever items are added or
 * removed. Tier prices are one-to-many, so the handler sets or clears each TierPrice's
 * CustomerRole. Customers and permission records are many-to-many, so the handler adds or removes
 * this role in their CustomerRoles collections. Only changes made through a FixupCollection are
 * mirrored; a collection of another type assigned through a setter gets no handler.
 */
using System.Collections.Generic;
using System.Collections.Specialized;

namespace QuaneRex.DAL
{
    public class CustomerRole
    {
        private ICollection<TierPrice> _tierPrices;
        private ICollection<Customer> _customers;
        private ICollection<PermissionRecord> _permissionRecords;

        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual bool FreeShipping { get; set; }
        public virtual bool TaxExempt { get; set; }
        public virtual bool Active { get; set; }
        public virtual bool IsSystemRole { get; set; }
        public virtual string SystemName { get; set; }

        /// <summary>
        /// The first read creates an empty FixupCollection with FixupTierPrices attached, so the
        /// getter never returns null; assigning null makes the next read create a fresh one.
        /// </summary>
        public virtual ICollection<TierPrice> TierPrices
        {
            get
            {
                if (_tierPrices == null)
                {
                    var newCollection = new FixupCollection<TierPrice>();
                    newCollection.CollectionChanged += FixupTierPrices;
                    _tierPrices = newCollection;
                }
                return _tierPrices;
            }
            set
            {
                // Moves the handler from the old collection to the new one, so the old collection
                // stops updating tier prices; items already in the assigned collection are not
                // fixed up, since the handler reacts only to later changes.
                if (!ReferenceEquals(_tierPrices, value))
                {
                    var previousValue = _tierPrices as FixupCollection<TierPrice>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupTierPrices;
                    }
                    _tierPrices = value;
                    var newValue = value as FixupCollection<TierPrice>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupTierPrices;
                    }
                }
            }
        }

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

        public virtual ICollection<PermissionRecord> PermissionRecords
        {
            get
            {
                if (_permissionRecords == null)
                {
                    var newCollection = new FixupCollection<PermissionRecord>();
                    newCollection.CollectionChanged += FixupPermissionRecords;
                    _permissionRecords = newCollection;
                }
                return _permissionRecords;
            }
            set
            {
                if (!ReferenceEquals(_permissionRecords, value))
                {
                    var previousValue = _permissionRecords as FixupCollection<PermissionRecord>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupPermissionRecords;
                    }
                    _permissionRecords = value;
                    var newValue = value as FixupCollection<PermissionRecord>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupPermissionRecords;
                    }
                }
            }
        }

        /// <summary>
        /// Runs after the collection has changed. Setting item.CustomerRole makes
        /// TierPrice.FixupCustomerRole find the item already in this collection, so it does not add
        /// it again, and it copies this role's Id into CustomerRoleId.
        /// </summary>
        private void FixupTierPrices(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (TierPrice item in e.NewItems)
                {
                    item.CustomerRole = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (TierPrice item in e.OldItems)
                {
                    // Clears the role only if it still points here. Example: moving a tier price
                    // from role A to role B sets its CustomerRole to B, which removes it from A's
                    // collection; this handler on A then sees B and leaves it alone.
                    if (ReferenceEquals(item.CustomerRole, this))
                    {
                        item.CustomerRole = null;
                    }
                }
            }
        }

        /// <summary>
        /// Mirrors membership into each customer's CustomerRoles; the Contains checks keep each
        /// role listed once and skip removals of roles the customer no longer holds.
        /// </summary>
        private void FixupCustomers(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (Customer item in e.NewItems)
                {
                    if (!item.CustomerRoles.Contains(this))
                    {
                        item.CustomerRoles.Add(this);
                    }
                }
            }

            if (e.OldItems != null)
            {
                foreach (Customer item in e.OldItems)
                {
                    if (item.CustomerRoles.Contains(this))
                    {
                        item.CustomerRoles.Remove(this);
                    }
                }
            }
        }

        /// <summary>
        /// Same mirroring as FixupCustomers, applied to the permission records' CustomerRoles.
        /// </summary>
        private void FixupPermissionRecords(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (PermissionRecord item in e.NewItems)
                {
                    if (!item.CustomerRoles.Contains(this))
                    {
                        item.CustomerRoles.Add(this);
                    }
                }
            }

            if (e.OldItems != null)
            {
                foreach (PermissionRecord item in e.OldItems)
                {
                    if (item.CustomerRoles.Contains(this))
                    {
                        item.CustomerRoles.Remove(this);
                    }
                }
            }
        }
    }
}
