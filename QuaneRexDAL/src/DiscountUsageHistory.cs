/*
 * Records one use of a discount on an order, stored as two foreign-key ids alongside the matching
 * object references. Setting a reference removes this record from the previous owner's collection,
 * adds it to the new owner's collection, and copies the owner's Id into the key. Setting a key to
 * an id that differs from the loaded reference drops that reference. Setting a reference to null
 * leaves the old key value in place.
 */
namespace QuaneRex.DAL
{
    
    using System;
    using System.Collections.Generic;
    
    public class DiscountUsageHistory
    {
        public virtual int Id { get; set; }
        /// <summary>
        /// Example: with Discount loaded at Id 5, setting DiscountId to 7 first sets Discount to
        /// null, which removes this record from that discount's histories, and then stores 7.
        /// Setting DiscountId to 5 keeps the reference.
        /// </summary>
        public virtual int DiscountId
        {
            get { return _discountId; }
            set
            {
                if (_discountId != value)
                {
                    if (Discount != null && Discount.Id != value)
                    {
                        Discount = null;
                    }
                    _discountId = value;
                }
            }
        }
        private int _discountId;
        public virtual int OrderId
        {
            get { return _orderId; }
            set
            {
                if (_orderId != value)
                {
                    if (Order != null && Order.Id != value)
                    {
                        Order = null;
                    }
                    _orderId = value;
                }
            }
        }
        private int _orderId;
        public virtual System.DateTime CreatedOnUtc { get; set; }
        public virtual Discount Discount
        {
            get { return _discount; }
            set
            {
                // Assigning the same instance is a no-op, which also ends the round trip that
                // starts when the discount's collection handler sets this property.
                if (!ReferenceEquals(_discount, value))
                {
                    var previousValue = _discount;
                    // The field is written before the fixup runs, because FixupDiscount reads the
                    // new value back through Discount.
                    _discount = value;
                    FixupDiscount(previousValue);
                }
            }
        }
        private Discount _discount;
        public virtual Order Order
        {
            get { return _order; }
            set
            {
                if (!ReferenceEquals(_order, value))
                {
                    var previousValue = _order;
                    _order = value;
                    FixupOrder(previousValue);
                }
            }
        }
        private Order _order;
    
        /// <summary>
        /// Contains checks keep the collections free of duplicates, so
        /// Discount.DiscountUsageHistories gets this record at most once.
        /// </summary>
        private void FixupDiscount(Discount previousValue)
        {
            if (previousValue != null && previousValue.DiscountUsageHistories.Contains(this))
            {
                previousValue.DiscountUsageHistories.Remove(this);
            }
    
            if (Discount != null)
            {
                if (!Discount.DiscountUsageHistories.Contains(this))
                {
                    Discount.DiscountUsageHistories.Add(this);
                }
                // The key setter sees that the new id matches Discount.Id, so it keeps the
                // reference it was just given.
                if (DiscountId != Discount.Id)
                {
                    DiscountId = Discount.Id;
                }
            }
        }
    
        /// <summary>
        /// Mirrors FixupDiscount on the Order side, keeping Order.DiscountUsageHistories and
        /// OrderId in step with the Order reference.
        /// </summary>
        private void FixupOrder(Order previousValue)
        {
            if (previousValue != null && previousValue.DiscountUsageHistories.Contains(this))
            {
                previousValue.DiscountUsageHistories.Remove(this);
            }
    
            if (Order != null)
            {
                if (!Order.DiscountUsageHistories.Contains(this))
                {
                    Order.DiscountUsageHistories.Add(this);
                }
                if (OrderId != Order.Id)
                {
                    OrderId = Order.Id;
                }
            }
        }
    }
}
