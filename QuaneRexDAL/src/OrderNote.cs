/*
 * Ties one note to one order and keeps three things consistent: the note's OrderId, its Order
 * reference, and that order's OrderNotes collection. Assigning Order runs FixupOrder, which moves
 * the note between collections and copies the order's Id into OrderId. Assigning a different
 * OrderId drops an Order reference whose Id no longer matches.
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
    public class OrderNote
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
    
        public virtual int OrderId
        {
            get { return _orderId; }
            set
            {
                if (_orderId != value)
                {
                    // Only a mismatching reference is cleared. With an Order whose Id is 5,
                    // setting OrderId to 7 sets Order to null, which also removes the note from
                    // that order's OrderNotes, and then 7 is stored.
                    if (this.Order != null && this.Order.Id != value)
                    {
                        this.Order = null;
                    }
                    _orderId = value;
                }
            }
        }
        private int _orderId;
    
        public virtual string Note
        {
            get;
            set;
        }
    
        public virtual bool DisplayToCustomer
        {
            get;
            set;
        }
    
        public virtual System.DateTime CreatedOnUtc
        {
            get;
            set;
        }

        #endregion
        #region Navigation Properties
    
        [XmlIgnoreAttribute()]
        public virtual Order Order
        {
            get { return _order; }
            set
            {
                if (!ReferenceEquals(_order, value))
                {
                    var previousValue = _order;
                    // The field is updated before FixupOrder runs, because the fixup reads the new
                    // order through the property and receives only the old one as its argument.
                    _order = value;
                    FixupOrder(previousValue);
                }
            }
        }
        private Order _order;

        #endregion
        #region Association Fixup
    
        private void FixupOrder(Order previousValue)
        {
            if (previousValue != null && previousValue.OrderNotes.Contains(this))
            {
                previousValue.OrderNotes.Remove(this);
            }
    
            if (Order != null)
            {
                if (!Order.OrderNotes.Contains(this))
                {
                    Order.OrderNotes.Add(this);
                }
                if (OrderId != Order.Id)
                {
                    // This assignment does not loop back and clear Order, because the OrderId
                    // setter clears it only when the Ids differ.
                    OrderId = Order.Id;
                }
            }
        }

        #endregion
    }
}
