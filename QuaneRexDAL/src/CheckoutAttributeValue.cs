/*
 * Holds one selectable value of a checkout attribute, with its name, price and weight adjustments,
 * preselection flag and display order, and keeps its link to the owning CheckoutAttribute
 * consistent from both ends. Setting the CheckoutAttribute reference moves this value out of the
 * old owner's CheckoutAttributeValues and into the new owner's, then copies the owner's Id into
 * CheckoutAttributeId. Setting CheckoutAttributeId to a number that differs from the loaded
 * owner's Id drops the reference instead, so the key and the reference do not point at different
 * owners.
 */
using System;
using System.Collections.Generic;
using System.Runtime.Serialization.Json;
using System.Xml.Serialization;
using System.Data.Entity.Core.EntityClient;
using System.Data.Entity.Core.Objects;
using System.Data.Entity.Core.Objects.DataClasses;
using System.Linq;

namespace QuaneRex.DAL
{
    public class CheckoutAttributeValue
    {
        private int _checkoutAttributeId;
        private QuaneRex.DAL.CheckoutAttribute _checkoutAttribute;

        public virtual int Id
        {
            get;
            set;
        }

        public virtual int CheckoutAttributeId
        {
            get
            {
                return _checkoutAttributeId;
            }
            set
            {
                // An unchanged value returns at once. For example, with a loaded owner whose Id is
                // 5, setting 7 first clears CheckoutAttribute, which also removes this value from
                // that owner's list, and then stores 7; setting 5 keeps the reference.
                if (_checkoutAttributeId != value)
                {
                    if (CheckoutAttribute != null && CheckoutAttribute.Id != value)
                    {
                        CheckoutAttribute = null;
                    }
                    _checkoutAttributeId = value;
                }
            }
        }

        public virtual string Name
        {
            get;
            set;
        }

        public virtual decimal PriceAdjustment
        {
            get;
            set;
        }

        public virtual decimal WeightAdjustment
        {
            get;
            set;
        }

        public virtual bool IsPreSelected
        {
            get;
            set;
        }

        public virtual int DisplayOrder
        {
            get;
            set;
        }


        public virtual QuaneRex.DAL.CheckoutAttribute CheckoutAttribute
        {
            get
            {
                return _checkoutAttribute;
            }
            set
            {
                // Assigning the same owner again does nothing, which also ends any round trip back
                // through this setter.
                if (!ReferenceEquals(_checkoutAttribute, value))
                {
                    var previousValue = _checkoutAttribute;
                    // The field is updated before the fixup runs so that, when the fixup sets
                    // CheckoutAttributeId, the id setter sees the new owner with a matching Id and
                    // does not clear it again.
                    _checkoutAttribute = value;
                    FixupCheckoutAttribute(previousValue);
                }
            }
        }

        private void FixupCheckoutAttribute(QuaneRex.DAL.CheckoutAttribute previousValue)
        {
            if (previousValue != null && previousValue.CheckoutAttributeValues.Contains(this))
            {
                previousValue.CheckoutAttributeValues.Remove(this);
            }

            if (CheckoutAttribute != null)
            {
                if (!CheckoutAttribute.CheckoutAttributeValues.Contains(this))
                {
                    CheckoutAttribute.CheckoutAttributeValues.Add(this);
                }
                if (CheckoutAttributeId != CheckoutAttribute.Id)
                {
                    CheckoutAttributeId = CheckoutAttribute.Id;
                }
            }
        }

    }
}
