/*
 * Holds one value of a product variant attribute mapping, with name, price and weight adjustments,
 * preselection flag and display order, and keeps its ProductVariant_ProductAttribute_Mapping
 * reference and ProductVariantAttributeId in step. Setting the reference moves this value from the
 * old mapping's ProductVariantAttributeValues to the new mapping's, then writes the mapping's Id
 * into ProductVariantAttributeId. Changing that id to a number other than the loaded mapping's Id
 * clears the reference first.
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
    public class ProductVariantAttributeValue
    {
        private int _productVariantAttributeId;
        private QuaneRex.DAL.ProductVariant_ProductAttribute_Mapping _productVariant_ProductAttribute_Mapping;

        public virtual int Id
        {
            get;
            set;
        }

        public virtual int ProductVariantAttributeId
        {
            get
            {
                return _productVariantAttributeId;
            }
            set
            {
                if (_productVariantAttributeId != value)
                {
                    // The id is compared with ProductVariant_ProductAttribute_Mapping.Id; for
                    // instance, a loaded mapping with Id 12 stays when 12 is set, but is dropped,
                    // with this value removed from its list, when 15 is set.
                    if (ProductVariant_ProductAttribute_Mapping != null && ProductVariant_ProductAttribute_Mapping.Id != value)
                    {
                        ProductVariant_ProductAttribute_Mapping = null;
                    }
                    _productVariantAttributeId = value;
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


        public virtual QuaneRex.DAL.ProductVariant_ProductAttribute_Mapping ProductVariant_ProductAttribute_Mapping
        {
            get
            {
                return _productVariant_ProductAttribute_Mapping;
            }
            set
            {
                // Reassigning the same mapping does nothing, which also ends any repeated call
                // back into this setter.
                if (!ReferenceEquals(_productVariant_ProductAttribute_Mapping, value))
                {
                    var previousValue = _productVariant_ProductAttribute_Mapping;
                    _productVariant_ProductAttribute_Mapping = value;
                    FixupProductVariant_ProductAttribute_Mapping(previousValue);
                }
            }
        }

        private void FixupProductVariant_ProductAttribute_Mapping(QuaneRex.DAL.ProductVariant_ProductAttribute_Mapping previousValue)
        {
            if (previousValue != null && previousValue.ProductVariantAttributeValues.Contains(this))
            {
                previousValue.ProductVariantAttributeValues.Remove(this);
            }

            if (ProductVariant_ProductAttribute_Mapping != null)
            {
                // The Contains check keeps this value from being listed twice when the mapping's
                // list already holds it.
                if (!ProductVariant_ProductAttribute_Mapping.ProductVariantAttributeValues.Contains(this))
                {
                    ProductVariant_ProductAttribute_Mapping.ProductVariantAttributeValues.Add(this);
                }
                // Syncing the id last, after the field already holds the new mapping, keeps the id
                // setter from clearing the reference it was just given.
                if (ProductVariantAttributeId != ProductVariant_ProductAttribute_Mapping.Id)
                {
                    ProductVariantAttributeId = ProductVariant_ProductAttribute_Mapping.Id;
                }
            }
        }

    }
}
