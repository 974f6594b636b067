/*
 * Order row; its key and the child collections are what the fixups of the order's child rows touch.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class Order
    {
        /// <summary>
        /// The order carries only its key and six child collections; each collection follows the
        /// same lazy pattern as DiscountUsageHistories below.
        /// </summary>
        public virtual int Id { get; set; }
        public virtual ICollection<DiscountUsageHistory> DiscountUsageHistories
        {
            // The first read stores a new empty FixupCollection in the backing field, so a freshly
            // built order never hands out null; later reads return that same instance.
            get { return _discountUsageHistories ?? (_discountUsageHistories = new FixupCollection<DiscountUsageHistory>()); }
            // Assigning null is allowed: the next read replaces it with a fresh empty collection.
            set { _discountUsageHistories = value; }
        }
        private ICollection<DiscountUsageHistory> _discountUsageHistories;
        public virtual ICollection<GiftCardUsageHistory> GiftCardUsageHistories
        {
            get { return _giftCardUsageHistories ?? (_giftCardUsageHistories = new FixupCollection<GiftCardUsageHistory>()); }
            set { _giftCardUsageHistories = value; }
        }
        private ICollection<GiftCardUsageHistory> _giftCardUsageHistories;
        public virtual ICollection<OrderNote> OrderNotes
        {
            get { return _orderNotes ?? (_orderNotes = new FixupCollection<OrderNote>()); }
            set { _orderNotes = value; }
        }
        private ICollection<OrderNote> _orderNotes;
        public virtual ICollection<RecurringPayment> RecurringPayments
        {
            get { return _recurringPayments ?? (_recurringPayments = new FixupCollection<RecurringPayment>()); }
            set { _recurringPayments = value; }
        }
        private ICollection<RecurringPayment> _recurringPayments;
        /// <summary>
        /// RewardPointsHistory rows also appear in Customer.RewardPointsHistories, so one history
        /// row can sit in both a customer's and an order's collection.
        /// </summary>
        public virtual ICollection<RewardPointsHistory> RewardPointsHistories
        {
            get { return _rewardPointsHistories ?? (_rewardPointsHistories = new FixupCollection<RewardPointsHistory>()); }
            set { _rewardPointsHistories = value; }
        }
        private ICollection<RewardPointsHistory> _rewardPointsHistories;
        /// <summary>
        /// Shipments, like the other five, is created on its own; reading one collection never
        /// creates the others.
        /// </summary>
        public virtual ICollection<Shipment> Shipments
        {
            get { return _shipments ?? (_shipments = new FixupCollection<Shipment>()); }
            set { _shipments = value; }
        }
        private ICollection<Shipment> _shipments;
    }
}
