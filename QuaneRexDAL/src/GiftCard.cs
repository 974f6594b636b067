/*
 * Holds a gift card and keeps its link to the order product variant it was bought with consistent
 * in three places: the foreign key id, the OrderProductVariant reference, and that variant's
 * GiftCards collection. Setting the reference routes through FixupOrderProductVariant, and setting
 * the id can clear the reference; the shared _settingFK flag tells the fixup when an id assignment
 * is already in progress. Usage histories are one-to-many: adding one to GiftCardUsageHistories
 * points its GiftCard here, and removing it clears that link.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;

namespace QuaneRex.DAL
{
    public class GiftCard
    {
        private int? _purchasedWithOrderProductVariantId;
        private OrderProductVariant _orderProductVariant;
        private ICollection<GiftCardUsageHistory> _giftCardUsageHistories;
        /// <summary>
        /// True only while the foreign key setter runs, so a fixup triggered from inside it does
        /// not write the key back to null.
        /// </summary>
        private bool _settingFK;

        public virtual int Id { get; set; }

        public virtual int? PurchasedWithOrderProductVariantId
        {
            get { return _purchasedWithOrderProductVariantId; }
            set
            {
                try
                {
                    _settingFK = true;
                    if (_purchasedWithOrderProductVariantId != value)
                    {
                        // A reference to a different variant is dropped. Example: attached to
                        // variant 7, assigning 9 clears the reference, the card leaves variant 7's
                        // GiftCards, and the key ends at 9 rather than null.
                        if (OrderProductVariant != null && OrderProductVariant.Id != value)
                        {
                            OrderProductVariant = null;
                        }
                        _purchasedWithOrderProductVariantId = value;
                    }
                }
                finally
                {
                    // The finally resets the flag even if a fixup throws, so later reference
                    // changes still clear the key.
                    _settingFK = false;
                }
            }
        }

        public virtual int GiftCardTypeId { get; set; }
        public virtual decimal Amount { get; set; }
        public virtual bool IsGiftCardActivated { get; set; }
        public virtual string GiftCardCouponCode { get; set; }
        public virtual string RecipientName { get; set; }
        public virtual string RecipientEmail { get; set; }
        public virtual string SenderName { get; set; }
        public virtual string SenderEmail { get; set; }
        public virtual string Message { get; set; }
        public virtual bool IsRecipientNotified { get; set; }
        public virtual DateTime CreatedOnUtc { get; set; }

        public virtual OrderProductVariant OrderProductVariant
        {
            get { return _orderProductVariant; }
            set
            {
                // Assigning the same instance does nothing; otherwise the old value is kept so the
                // fixup can detach from it.
                if (!ReferenceEquals(_orderProductVariant, value))
                {
                    var previousValue = _orderProductVariant;
                    _orderProductVariant = value;
                    FixupOrderProductVariant(previousValue);
                }
            }
        }

        public virtual ICollection<GiftCardUsageHistory> GiftCardUsageHistories
        {
            get
            {
                if (_giftCardUsageHistories == null)
                {
                    var newCollection = new FixupCollection<GiftCardUsageHistory>();
                    newCollection.CollectionChanged += FixupGiftCardUsageHistories;
                    _giftCardUsageHistories = newCollection;
                }
                return _giftCardUsageHistories;
            }
            set
            {
                if (!ReferenceEquals(_giftCardUsageHistories, value))
                {
                    var previousValue = _giftCardUsageHistories as FixupCollection<GiftCardUsageHistory>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupGiftCardUsageHistories;
                    }
                    _giftCardUsageHistories = value;
                    var newValue = value as FixupCollection<GiftCardUsageHistory>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupGiftCardUsageHistories;
                    }
                }
            }
        }

        /// <summary>
        /// Detaches from the previous variant, joins the new one's GiftCards once, and copies its
        /// Id into the key; setting the reference to null outside the key setter also sets the key
        /// to null.
        /// </summary>
        private void FixupOrderProductVariant(OrderProductVariant previousValue)
        {
            if (previousValue != null && previousValue.GiftCards.Contains(this))
            {
                previousValue.GiftCards.Remove(this);
            }

            if (OrderProductVariant != null)
            {
                if (!OrderProductVariant.GiftCards.Contains(this))
                {
                    OrderProductVariant.GiftCards.Add(this);
                }
                if (PurchasedWithOrderProductVariantId != OrderProductVariant.Id)
                {
                    PurchasedWithOrderProductVariantId = OrderProductVariant.Id;
                }
            }
            else if (!_settingFK)
            {
                PurchasedWithOrderProductVariantId = null;
            }
        }

        private void FixupGiftCardUsageHistories(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (GiftCardUsageHistory item in e.NewItems)
                {
                    item.GiftCard = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (GiftCardUsageHistory item in e.OldItems)
                {
                    // Clears the link only when it still points here, so a history already moved
                    // to another card keeps its new card.
                    if (ReferenceEquals(item.GiftCard, this))
                    {
                        item.GiftCard = null;
                    }
                }
            }
        }
    }
}
