/*
 * Ordered product variant row; its key and gift cards are what GiftCard's fixup touches.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class OrderProductVariant
    {
        public virtual int Id { get; set; }
        public virtual ICollection<GiftCard> GiftCards
        {
            get { return _giftCards ?? (_giftCards = new FixupCollection<GiftCard>()); }
            set { _giftCards = value; }
        }
        private ICollection<GiftCard> _giftCards;
    }
}
