/*
 * Gives a product an attribute (with its control type, prompt and input rules); the attribute's
 * values hang below it.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class Product_ProductAttribute_Mapping
    {
        /// <summary>
        /// ProductAttributeValue.ProductAttributeMappingId holds this key, tying each value row to
        /// its mapping.
        /// </summary>
        public virtual int Id { get; set; }
        /// <summary>
        /// ProductId and ProductAttributeId each sit beside a navigation property below; this class
        /// does not keep an id and its navigation in step.
        /// </summary>
        public virtual int ProductId { get; set; }
        public virtual int ProductAttributeId { get; set; }
        public virtual string TextPrompt { get; set; }
        public virtual bool IsRequired { get; set; }
        public virtual int AttributeControlTypeId { get; set; }
        public virtual int DisplayOrder { get; set; }
        /// <summary>
        /// The four validation settings are nullable, so each can be null apart from the others.
        /// </summary>
        public virtual Nullable<int> ValidationMinLength { get; set; }
        public virtual Nullable<int> ValidationMaxLength { get; set; }
        public virtual string ValidationFileAllowedExtensions { get; set; }
        public virtual Nullable<int> ValidationFileMaximumSize { get; set; }
        public virtual string DefaultValue { get; set; }
        public virtual Product Product { get; set; }
        public virtual ProductAttribute ProductAttribute { get; set; }
        public virtual ICollection<ProductAttributeValue> ProductAttributeValues
        {
            // The first read stores a new empty FixupCollection, so values can be added to a fresh
            // mapping without a null check.
            get { return _productAttributeValues ?? (_productAttributeValues = new FixupCollection<ProductAttributeValue>()); }
            set { _productAttributeValues = value; }
        }
        private ICollection<ProductAttributeValue> _productAttributeValues;
    }
}
