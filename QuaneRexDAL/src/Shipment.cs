/*
 * Describes one shipment of an order, with tracking number, optional total weight, optional
 * shipped and delivery times and a creation time. It keeps two relations consistent: the owning
 * Order, held both as a reference and as OrderId, and the Shipment_OrderProductVariant records
 * that belong to this shipment. Assigning Order moves the shipment from the old order's Shipments
 * to the new one's and copies the order's Id into OrderId, while an OrderId that differs from the
 * loaded order's Id drops the reference. The Shipment_OrderProductVariant collection is created
 * lazily and its change handler sets or clears each record's Shipment.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Runtime.Serialization.Json;
using System.Xml.Serialization;
using System.Data.Entity.Core.EntityClient;
using System.Data.Entity.Core.Objects;
using System.Data.Entity.Core.Objects.DataClasses;
using System.Linq;

namespace QuaneRex.DAL
{
    public class Shipment
    {
        private int _orderId;
        private QuaneRex.DAL.Order _order;
        private ICollection<QuaneRex.DAL.Shipment_OrderProductVariant> _shipment_OrderProductVariant;

        public virtual int Id
        {
            get;
            set;
        }

        public virtual int OrderId
        {
            get
            {
                return _orderId;
            }
            set
            {
                if (_orderId != value)
                {
                    // Example: an Order with Id 40 is loaded; setting OrderId to 41 nulls Order,
                    // which removes this shipment from order 40's Shipments, and then stores 41.
                    if (Order != null && Order.Id != value)
                    {
                        Order = null;
                    }
                    _orderId = value;
                }
            }
        }

        public virtual string TrackingNumber
        {
            get;
            set;
        }

        /// <summary>
        /// A null weight means none was recorded; nothing here treats it as zero.
        /// </summary>
        public virtual Nullable<decimal> TotalWeight
        {
            get;
            set;
        }

        /// <summary>
        /// Both dates stay null until set; no code here fills them in or checks that delivery
        /// follows shipping.
        /// </summary>
        public virtual Nullable<System.DateTime> ShippedDateUtc
        {
            get;
            set;
        }

        public virtual Nullable<System.DateTime> DeliveryDateUtc
        {
            get;
            set;
        }

        public virtual System.DateTime CreatedOnUtc
        {
            get;
            set;
        }


        public virtual QuaneRex.DAL.Order Order
        {
            get
            {
                return _order;
            }
            set
            {
                if (!ReferenceEquals(_order, value))
                {
                    var previousValue = _order;
                    // The field changes before FixupOrder so that the OrderId update made there
                    // matches the new order and leaves it attached.
                    _order = value;
                    FixupOrder(previousValue);
                }
            }
        }


        public virtual ICollection<QuaneRex.DAL.Shipment_OrderProductVariant> Shipment_OrderProductVariant
        {
            get
            {
                if (_shipment_OrderProductVariant == null)
                {
                    var newCollection = new FixupCollection<QuaneRex.DAL.Shipment_OrderProductVariant>();
                    newCollection.CollectionChanged += FixupShipment_OrderProductVariant;
                    _shipment_OrderProductVariant = newCollection;
                }
                return _shipment_OrderProductVariant;
            }
            set
            {
                // Only a FixupCollection gets the handler; any other collection type assigned here
                // is kept without the Shipment back-link.
                if (!ReferenceEquals(_shipment_OrderProductVariant, value))
                {
                    var previousValue = _shipment_OrderProductVariant as FixupCollection<QuaneRex.DAL.Shipment_OrderProductVariant>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupShipment_OrderProductVariant;
                    }
                    _shipment_OrderProductVariant = value;
                    var newValue = value as FixupCollection<QuaneRex.DAL.Shipment_OrderProductVariant>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupShipment_OrderProductVariant;
                    }
                }
            }
        }

        private void FixupOrder(QuaneRex.DAL.Order previousValue)
        {
            if (previousValue != null && previousValue.Shipments.Contains(this))
            {
                previousValue.Shipments.Remove(this);
            }

            if (Order != null)
            {
                if (!Order.Shipments.Contains(this))
                {
                    Order.Shipments.Add(this);
                }
                if (OrderId != Order.Id)
                {
                    OrderId = Order.Id;
                }
            }
        }

        private void FixupShipment_OrderProductVariant(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (QuaneRex.DAL.Shipment_OrderProductVariant item in e.NewItems)
                {
                    item.Shipment = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (QuaneRex.DAL.Shipment_OrderProductVariant item in e.OldItems)
                {
                    // A record that another shipment has already taken keeps that shipment when it
                    // is removed from this one.
                    if (ReferenceEquals(item.Shipment, this))
                    {
                        item.Shipment = null;
                    }
                }
            }
        }

    }
}
