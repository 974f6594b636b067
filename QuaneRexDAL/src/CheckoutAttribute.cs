/*
 * Checkout attribute row; its key and values are what CheckoutAttributeValue's fixup touches.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class CheckoutAttribute
    {
        public virtual int Id { get; set; }
        public virtual ICollection<CheckoutAttributeValue> CheckoutAttributeValues
        {
            get { return _checkoutAttributeValues ?? (_checkoutAttributeValues = new FixupCollection<CheckoutAttributeValue>()); }
            set { _checkoutAttributeValues = value; }
        }
        private ICollection<CheckoutAttributeValue> _checkoutAttributeValues;
    }
}
