/*
 * Country row; its key, states and shipping methods are what the StateProvince and
 * ShippingMethod fixups touch.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class Country
    {
        public virtual int Id { get; set; }
        public virtual ICollection<StateProvince> StateProvinces
        {
            get { return _stateProvinces ?? (_stateProvinces = new FixupCollection<StateProvince>()); }
            set { _stateProvinces = value; }
        }
        private ICollection<StateProvince> _stateProvinces;
        public virtual ICollection<ShippingMethod> ShippingMethods
        {
            get { return _shippingMethods ?? (_shippingMethods = new FixupCollection<ShippingMethod>()); }
            set { _shippingMethods = value; }
        }
        private ICollection<ShippingMethod> _shippingMethods;
    }
}
