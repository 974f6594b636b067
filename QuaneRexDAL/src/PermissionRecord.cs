/*
 * Represents a permission with its name, system name and category, and keeps its many-to-many link
 * with CustomerRole symmetric. Its CustomerRoles collection is created lazily as a
 * FixupCollection. Each change that collection reports runs FixupCustomerRoles, which adds this
 * record to, or removes it from, the affected role's own PermissionRecords collection.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public class PermissionRecord
    {
        #region Primitive Properties
    
        public virtual int Id
        {
            get;
            set;
        }
    
        public virtual string Name
        {
            get;
            set;
        }
    
        public virtual string SystemName
        {
            get;
            set;
        }
    
        public virtual string Category
        {
            get;
            set;
        }

        #endregion

        #region Navigation Properties

        public virtual ICollection<CustomerRole> CustomerRoles
        {
            get
            {
                if (_customerRoles == null)
                {
                    var newCollection = new FixupCollection<CustomerRole>();
                    newCollection.CollectionChanged += FixupCustomerRoles;
                    _customerRoles = newCollection;
                }
                return _customerRoles;
            }
            set
            {
                if (!ReferenceEquals(_customerRoles, value))
                {
                    // Swapping the collection moves the handler from the old FixupCollection to
                    // the new one, so only the current collection mirrors its changes. A value
                    // that is not a FixupCollection gets no handler.
                    var previousValue = _customerRoles as FixupCollection<CustomerRole>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupCustomerRoles;
                    }
                    _customerRoles = value;
                    var newValue = value as FixupCollection<CustomerRole>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupCustomerRoles;
                    }
                }
            }
        }
        private ICollection<CustomerRole> _customerRoles;

        #endregion

        #region Association Fixup
    
        private void FixupCustomerRoles(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (CustomerRole item in e.NewItems)
                {
                    // The Contains checks keep the mirroring idempotent: if the role's side
                    // mirrors back into CustomerRoles, the repeat finds the entry already present
                    // and the exchange ends instead of looping.
                    if (!item.PermissionRecords.Contains(this))
                    {
                        item.PermissionRecords.Add(this);
                    }
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (CustomerRole item in e.OldItems)
                {
                    if (item.PermissionRecords.Contains(this))
                    {
                        item.PermissionRecords.Remove(this);
                    }
                }
            }
        }

        #endregion
    }
}
