/*
 * Links a ProductVariant to a ProductAttribute and carries the mapping's prompt text, required
 * flag, control type id and display order. Each side is held both as a key (ProductVariantId,
 * ProductAttributeId) and as an object reference, and the two are kept in agreement. Setting an
 * object registers this mapping in that object's ProductVariant_ProductAttribute_Mapping
 * collection, removes it from the previous object's, and copies the Id into the key, while setting
 * a key to a different Id drops the object. The ProductVariantAttributeValues collection is lazily
 * created and, through FixupProductVariantAttributeValues, points each added value at this
 * mapping.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public class ProductVariant_ProductAttribute_Mapping
    {
        /// <summary>
        /// Backing fields for the two foreign keys. They are written only inside their property
        /// setters, so the mismatch check always runs.
        /// </summary>
        private int _productVariantId;
        private int _productAttributeId;

        #region Primitive Properties
    
        public virtual int Id
        {
            get;
            set;
        }
    
        public virtual int ProductVariantId
        {
            get { return _productVariantId; }
            set
            {
                if (_productVariantId != value)
                {
                    // A new key that disagrees with the linked variant makes the reference stale,
                    // so it is detached first. Setting it to null runs FixupProductVariant, which
                    // removes this mapping from that variant's collection.
                    if (ProductVariant != null && ProductVariant.Id != value)
                    {
                        ProductVariant = null;
                    }
                    _productVariantId = value;
                }
            }
        }
    
        public virtual int ProductAttributeId
        {
            get { return _productAttributeId; }
            set
            {
                if (_productAttributeId != value)
                {
                    if (ProductAttribute != null && ProductAttribute.Id != value)
                    {
                        ProductAttribute = null;
                    }
                    _productAttributeId = value;
                }
            }
        }
    
        public virtual string TextPrompt
        {
            get;
            set;
        }
    
        public virtual bool IsRequired
        {
            get;
            set;
        }
    
        public virtual int AttributeControlTypeId
        {
            get;
            set;
        }
    
        public virtual int DisplayOrder
        {
            get;
            set;
        }

        #endregion

        #region Navigation Properties

        private ProductAttribute _productAttribute;

        public virtual ProductAttribute ProductAttribute
        {
            get { return _productAttribute; }
            set
            {
                // Ignoring same-reference assignment stops fixup from running again if the
                // attribute side assigns this property back.
                if (!ReferenceEquals(_productAttribute, value))
                {
                    var previousValue = _productAttribute;
                    _productAttribute = value;
                    FixupProductAttribute(previousValue);
                }
            }
        }

        private ProductVariant _productVariant;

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
    
        public virtual ICollection<ProductVariantAttributeValue> ProductVariantAttributeValues
        {
            get
            {
                // A null field, whether new or set to null, is replaced on read by a fresh
                // FixupCollection with the handler subscribed, so the getter never returns null.
                if (_productVariantAttributeValues == null)
                {
                    var newCollection = new FixupCollection<ProductVariantAttributeValue>();
                    newCollection.CollectionChanged += FixupProductVariantAttributeValues;
                    _productVariantAttributeValues = newCollection;
                }
                return _productVariantAttributeValues;
            }
            set
            {
                if (!ReferenceEquals(_productVariantAttributeValues, value))
                {
                    // The handler is moved from the old FixupCollection to the new one, so the
                    // replaced collection no longer rewires values. Any other ICollection is
                    // stored without a handler.
                    var previousValue = _productVariantAttributeValues as FixupCollection<ProductVariantAttributeValue>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupProductVariantAttributeValues;
                    }
                    _productVariantAttributeValues = value;
                    var newValue = value as FixupCollection<ProductVariantAttributeValue>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProductVariantAttributeValues;
                    }
                }
            }
        }
        private ICollection<ProductVariantAttributeValue> _productVariantAttributeValues;

        #endregion

        #region Association Fixup
    
        private void FixupProductAttribute(ProductAttribute previousValue)
        {
            // Removal here and addition below are both guarded by Contains, so fixup adds this
            // mapping at most once, and a mirror call from the collection side finds nothing left
            // to do.
            if (previousValue != null && previousValue.ProductVariant_ProductAttribute_Mapping.Contains(this))
            {
                previousValue.ProductVariant_ProductAttribute_Mapping.Remove(this);
            }
    
            if (ProductAttribute != null)
            {
                if (!ProductAttribute.ProductVariant_ProductAttribute_Mapping.Contains(this))
                {
                    ProductAttribute.ProductVariant_ProductAttribute_Mapping.Add(this);
                }
    
                // For example, a mapping with ProductAttributeId 0 assigned attribute 7 is added
                // to attribute 7's collection, then the key becomes 7. The key setter sees
                // ProductAttribute.Id equal to 7 and keeps the link.
                if (ProductAttributeId != ProductAttribute.Id)
                {
                    ProductAttributeId = ProductAttribute.Id;
                }
            }
        }
    
        private void FixupProductVariant(ProductVariant previousValue)
        {
            if (previousValue != null && previousValue.ProductVariant_ProductAttribute_Mapping.Contains(this))
            {
                previousValue.ProductVariant_ProductAttribute_Mapping.Remove(this);
            }
    
            if (ProductVariant != null)
            {
                if (!ProductVariant.ProductVariant_ProductAttribute_Mapping.Contains(this))
                {
                    ProductVariant.ProductVariant_ProductAttribute_Mapping.Add(this);
                }
    
                if (ProductVariantId != ProductVariant.Id)
                {
                    ProductVariantId = ProductVariant.Id;
                }
            }
        }
    
        private void FixupProductVariantAttributeValues(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (ProductVariantAttributeValue item in e.NewItems)
                {
                    item.ProductVariant_ProductAttribute_Mapping = this;
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (ProductVariantAttributeValue item in e.OldItems)
                {
                    // Only values still pointing at this mapping are cleared, so a value already
                    // moved to another mapping keeps its new parent.
                    if (ReferenceEquals(item.ProductVariant_ProductAttribute_Mapping, this))
                    {
                        item.ProductVariant_ProductAttribute_Mapping = null;
                    }
                }
            }
        }

        #endregion
    }
}
