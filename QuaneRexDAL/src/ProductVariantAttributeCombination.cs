/*
 * Holds one attribute combination of a product variant, with its AttributesXml, stock quantity,
 * out-of-stock flag and ERPItem. It keeps the ProductVariant reference, the ProductVariantId key
 * and the variant's ProductVariantAttributeCombinations collection consistent.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class ProductVariantAttributeCombination
    {
        private int _productVariantId;
        private ProductVariant _productVariant;
    
        public virtual int Id { get; set; }
        /// <summary>
        /// A key change that no longer matches the loaded ProductVariant clears that reference
        /// before the new key is stored.
        /// </summary>
        public virtual int ProductVariantId
        {
            get { return _productVariantId; }
            set
            {
                if (_productVariantId != value)
                {
                    if (ProductVariant != null && ProductVariant.Id != value)
                    {
                        ProductVariant = null;
                    }
                    _productVariantId = value;
                }
            }
        }
        public virtual string AttributesXml { get; set; }
        public virtual int StockQuantity { get; set; }
        public virtual bool AllowOutOfStockOrders { get; set; }
        public virtual string ERPItem { get; set; }
    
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
    
        /// <summary>
        /// Leaves the old variant's collection, joins the new one's if absent and copies its Id
        /// into the key. With _productVariant already set, the key setter finds matching Ids and
        /// keeps the reference. Clearing ProductVariant leaves ProductVariantId unchanged.
        /// </summary>
        private void FixupProductVariant(ProductVariant previousValue)
        {
            if (previousValue != null && previousValue.ProductVariantAttributeCombinations.Contains(this))
            {
                previousValue.ProductVariantAttributeCombinations.Remove(this);
            }
    
            if (ProductVariant != null)
            {
                if (!ProductVariant.ProductVariantAttributeCombinations.Contains(this))
                {
                    ProductVariant.ProductVariantAttributeCombinations.Add(this);
                }
                if (ProductVariantId != ProductVariant.Id)
                {
                    ProductVariantId = ProductVariant.Id;
                }
            }
        }
    }
}
