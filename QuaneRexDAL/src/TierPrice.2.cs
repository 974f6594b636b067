/*
 * Holds a tier price and keeps two links consistent with their foreign keys: the customer role and
 * the product variant, each mirrored into the other side's TierPrices collection. Setting a
 * reference runs a fixup that leaves the old owner's collection, joins the new one and copies the
 * owner's Id into the key; setting a key drops a reference to a different owner. ProductId and
 * Product are plain properties and are not synchronized with each other.
 */
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public class TierPrice
    {
        private int _productVariantId;
        private int? _customerRoleId;
        private CustomerRole _customerRole;
        private ProductVariant _productVariant;
        /// <summary>
        /// Shared by both key setters; FixupCustomerRole reads it, so clearing the role during a
        /// key assignment does not reset CustomerRoleId to null.
        /// </summary>
        private bool _settingFK;

        public virtual int Id { get; set; }

        public virtual int ProductVariantId
        {
            get { return _productVariantId; }
            set
            {
                try
                {
                    _settingFK = true;
                    if (_productVariantId != value)
                    {
                        if (ProductVariant != null && ProductVariant.Id != value)
                        {
                            ProductVariant = null;
                        }
                        _productVariantId = value;
                    }
                }
                finally
                {
                    _settingFK = false;
                }
            }
        }

        public virtual int? CustomerRoleId
        {
            get { return _customerRoleId; }
            set
            {
                try
                {
                    _settingFK = true;
                    if (_customerRoleId != value)
                    {
                        // Example: attached to role 3, assigning 5 clears the reference, which
                        // removes this price from role 3's TierPrices, and the key ends at 5.
                        // Assigning null also drops the attached role.
                        if (CustomerRole != null && CustomerRole.Id != value)
                        {
                            CustomerRole = null;
                        }
                        _customerRoleId = value;
                    }
                }
                finally
                {
                    _settingFK = false;
                }
            }
        }

        public virtual int ProductId { get; set; }
        public virtual int StoreId { get; set; }
        public virtual Product Product { get; set; }
        public virtual int Quantity { get; set; }
        public virtual decimal Price { get; set; }

        public virtual CustomerRole CustomerRole
        {
            get { return _customerRole; }
            set
            {
                if (!ReferenceEquals(_customerRole, value))
                {
                    var previousValue = _customerRole;
                    _customerRole = value;
                    FixupCustomerRole(previousValue);
                }
            }
        }

        public virtual ProductVariant ProductVariant
        {
            get { return _productVariant; }
            set
            {
                if (!ReferenceEquals(_productVariant, value))
                {
                    var previousValue = _productVariant;
                    _productVariant = value;
                    FixupProductVariant(previousValue);
                }
            }
        }

        /// <summary>
        /// Role additions pass through TierPrices.Add, whose handler sets CustomerRole again to the
        /// same instance; the setter then returns without doing any work.
        /// </summary>
        private void FixupCustomerRole(CustomerRole previousValue)
        {
            if (previousValue != null && previousValue.TierPrices.Contains(this))
            {
                previousValue.TierPrices.Remove(this);
            }

            if (CustomerRole != null)
            {
                if (!CustomerRole.TierPrices.Contains(this))
                {
                    CustomerRole.TierPrices.Add(this);
                }
                if (CustomerRoleId != CustomerRole.Id)
                {
                    CustomerRoleId = CustomerRole.Id;
                }
            }
            else if (!_settingFK)
            {
                CustomerRoleId = null;
            }
        }

        /// <summary>
        /// Unlike FixupCustomerRole, clearing ProductVariant leaves ProductVariantId unchanged,
        /// since the key is a non-nullable int.
        /// </summary>
        private void FixupProductVariant(ProductVariant previousValue)
        {
            if (previousValue != null && previousValue.TierPrices.Contains(this))
            {
                previousValue.TierPrices.Remove(this);
            }

            if (ProductVariant != null)
            {
                if (!ProductVariant.TierPrices.Contains(this))
                {
                    ProductVariant.TierPrices.Add(this);
                }
                // Copying the Id runs the key setter, which finds this same variant attached with
                // a matching Id and only stores the value.
                if (ProductVariantId != ProductVariant.Id)
                {
                    ProductVariantId = ProductVariant.Id;
                }
            }
        }
    }
}
