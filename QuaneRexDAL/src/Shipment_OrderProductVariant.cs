/*
 * Links a shipment to an order product variant with a quantity. Only the shipment side keeps its
 * id, its Shipment reference and that shipment's Shipment_OrderProductVariant collection in step.
 * Setting Shipment runs FixupShipment to move this row between collections and copy the Id.
 * OrderProductVariantId is a plain number with no reference to follow.
 */
namespace QuaneRex.DAL
{
    using System;
    using System.Collections.Generic;
    using System.Data.Entity.Core.EntityClient;
    using System.Data.Entity.Core.Objects;
    using System.Data.Entity.Core.Objects.DataClasses;
    using System.Linq;
    using System.Xml.Serialization;
    
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    public class Shipment_OrderProductVariant
    {
        #region Primitive Properties
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public virtual int Id
        {
            get;
            set;
        }
    
        public virtual int ShipmentId
        {
            get { return _shipmentId; }
            set
            {
                if (_shipmentId != value)
                {
                    // With a Shipment whose Id is 3, setting ShipmentId to 4 clears the reference
                    // and removes this row from shipment 3's collection, while setting it to 3
                    // changes nothing.
                    if (this.Shipment != null && this.Shipment.Id != value)
                    {
                        this.Shipment = null;
                    }
                    _shipmentId = value;
                }
            }
        }
        private int _shipmentId;
    
        public virtual int OrderProductVariantId
        {
            get;
            set;
        }
    
        public virtual int Quantity
        {
            get;
            set;
        }

        #endregion
        #region Navigation Properties
    
        [XmlIgnoreAttribute()]
        public virtual Shipment Shipment
        {
            get { return _shipment; }
            set
            {
                if (!ReferenceEquals(_shipment, value))
                {
                    var previousValue = _shipment;
                    // The field is assigned before the fixup because FixupShipment reads the new
                    // shipment through the property.
                    _shipment = value;
                    FixupShipment(previousValue);
                }
            }
        }
        private Shipment _shipment;

        #endregion
        #region Association Fixup
    
        private void FixupShipment(Shipment previousValue)
        {
            if (previousValue != null && previousValue.Shipment_OrderProductVariant.Contains(this))
            {
                previousValue.Shipment_OrderProductVariant.Remove(this);
            }
    
            if (Shipment != null)
            {
                // Checking Contains first keeps this row from being added twice.
                if (!Shipment.Shipment_OrderProductVariant.Contains(this))
                {
                    Shipment.Shipment_OrderProductVariant.Add(this);
                }
                if (ShipmentId != Shipment.Id)
                {
                    ShipmentId = Shipment.Id;
                }
            }
        }

        #endregion
    }
}
