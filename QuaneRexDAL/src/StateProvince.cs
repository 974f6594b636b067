/*
 * Describes a state or province that belongs to one Country and has many Addresses, and keeps both
 * relationships consistent. Assigning Country runs FixupCountry, which moves this object between
 * countries' StateProvinces collections and copies the country's Id into CountryId, while writing
 * a different CountryId drops a mismatching Country. Addresses is a lazily created FixupCollection
 * whose CollectionChanged handler, FixupAddresses, points added addresses at this object and
 * clears the StateProvince of removed ones still pointing here.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class StateProvince
    {
        #region Fields
    
        private int _countryId;
        private ICollection<Address> _addresses;
        private Country _country;

        #endregion
        #region Properties
        public virtual int Id { get; set; }
        public virtual int CountryId
        {
            get { return _countryId; }
            set
            {
                if (_countryId != value)
                {
                    // With Country.Id 4, setting CountryId to 9 first unlinks Country, removing
                    // this object from that country's StateProvinces, then stores 9; setting it to
                    // 4 keeps Country.
                    if (Country != null && Country.Id != value)
                    {
                        Country = null;
                    }
                    _countryId = value;
                }
            }
        }
        public virtual string Name { get; set; }
        public virtual string Abbreviation { get; set; }
        public virtual bool Published { get; set; }
        public virtual int DisplayOrder { get; set; }

        #endregion
        #region Navigation Properties
        public virtual ICollection<Address> Addresses
        {
            get
            {
                // Lazy creation means the first read of Addresses wires the handler, so additions
                // made through it update each address.
                if (_addresses == null)
                {
                    var newCollection = new FixupCollection<Address>();
                    newCollection.CollectionChanged += FixupAddresses;
                    _addresses = newCollection;
                }
                return _addresses;
            }
            set
            {
                if (!ReferenceEquals(_addresses, value))
                {
                    // The handler moves from the old FixupCollection to the new one; a value of
                    // another collection type is stored with no handler attached.
                    var previousValue = _addresses as FixupCollection<Address>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupAddresses;
                    }
                    _addresses = value;
                    var newValue = value as FixupCollection<Address>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupAddresses;
                    }
                }
            }
        }
        public virtual Country Country
        {
            get
            {
                return _country;
            }
            set
            {
                if (!ReferenceEquals(_country, value))
                {
                    var previousValue = _country;
                    _country = value;
                    FixupCountry(previousValue);
                }
            }
        }


        #region Association Fixup

        private void FixupCountry(Country previousValue)
        {
            // The Contains checks here and below keep this object from being removed or added
            // twice when the country side has already done so.
            if (previousValue != null && previousValue.StateProvinces.Contains(this))
            {
                previousValue.StateProvinces.Remove(this);
            }

            if (Country != null)
            {
                if (!Country.StateProvinces.Contains(this))
                {
                    Country.StateProvinces.Add(this);
                }
                if (CountryId != Country.Id)
                {
                    CountryId = Country.Id;
                }
            }
        }

        private void FixupAddresses(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (Address item in e.NewItems)
                {
                    item.StateProvince = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (Address item in e.OldItems)
                {
                    // Clearing only addresses that still point here leaves alone one that was
                    // reassigned to another state before its removal was reported.
                    if (ReferenceEquals(item.StateProvince, this))
                    {
                        item.StateProvince = null;
                    }
                }
            }
        }

        #endregion
        #endregion
    }
}
