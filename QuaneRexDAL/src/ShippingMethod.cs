/*
 * Holds a shipping method and keeps its many-to-many link with countries consistent from both
 * sides. The Countries getter lazily creates a FixupCollection with FixupCountries attached, and
 * the setter moves that handler to any FixupCollection assigned in its place; other collection
 * types get no handler. Adding or removing a country then adds or removes this method in that
 * country's ShippingMethods.
 */
using System.Collections.Generic;
using System.Collections.Specialized;

namespace QuaneRex.DAL
{
    public class ShippingMethod
    {
        private ICollection<Country> _countries;

        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual string Description { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual ICollection<Country> Countries
        {
            get
            {
                if (_countries == null)
                {
                    var newCollection = new FixupCollection<Country>();
                    newCollection.CollectionChanged += FixupCountries;
                    _countries = newCollection;
                }
                return _countries;
            }
            set
            {
                // Detaching the handler from the old collection stops it from changing countries
                // after it is replaced.
                if (!ReferenceEquals(_countries, value))
                {
                    var previousValue = _countries as FixupCollection<Country>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupCountries;
                    }
                    _countries = value;
                    var newValue = value as FixupCollection<Country>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupCountries;
                    }
                }
            }
        }

        private void FixupCountries(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (Country item in e.NewItems)
                {
                    // The Contains checks keep this method listed once per country and skip
                    // countries that no longer list it.
                    if (!item.ShippingMethods.Contains(this))
                    {
                        item.ShippingMethods.Add(this);
                    }
                }
            }

            if (e.OldItems != null)
            {
                foreach (Country item in e.OldItems)
                {
                    if (item.ShippingMethods.Contains(this))
                    {
                        item.ShippingMethods.Remove(this);
                    }
                }
            }
        }
    }
}
