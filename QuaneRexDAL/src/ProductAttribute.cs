/*
 * Describes a product attribute and owns its variant mapping rows. The mapping collection is
 * created on first read with a handler that points each added mapping at this attribute and
 * detaches each removed mapping that still points here.
 */
namespace QuaneRex.DAL
{
    using System.Collections.Generic;
    
    public class ProductAttribute
    {
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual string Description { get; set; }
        public virtual ICollection<ProductVariant_ProductAttribute_Mapping> ProductVariant_ProductAttribute_Mapping
        {
            get
            {
                // The getter never returns null, because an empty FixupCollection with the handler
                // attached is created on demand.
                if (_productVariant_ProductAttribute_Mapping == null)
                {
                    var newCollection = new FixupCollection<ProductVariant_ProductAttribute_Mapping>();
                    newCollection.CollectionChanged += FixupProductVariant_ProductAttribute_Mapping;
                    _productVariant_ProductAttribute_Mapping = newCollection;
                }
                return _productVariant_ProductAttribute_Mapping;
            }
            set
            {
                if (!ReferenceEquals(_productVariant_ProductAttribute_Mapping, value))
                {
                    // Only a FixupCollection gets the handler moved to it, and mappings already
                    // inside an assigned collection are not linked back, since only later changes
                    // raise events.
                    var previousValue = _productVariant_ProductAttribute_Mapping as FixupCollection<ProductVariant_ProductAttribute_Mapping>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupProductVariant_ProductAttribute_Mapping;
                    }
                    _productVariant_ProductAttribute_Mapping = value;
                    var newValue = value as FixupCollection<ProductVariant_ProductAttribute_Mapping>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProductVariant_ProductAttribute_Mapping;
                    }
                }
            }
        }
        private ICollection<ProductVariant_ProductAttribute_Mapping> _productVariant_ProductAttribute_Mapping;
    
        /// <summary>
        /// A removed mapping's ProductAttribute is cleared only if it still references this
        /// attribute, so a mapping already reassigned elsewhere keeps its new owner.
        /// </summary>
        private void FixupProductVariant_ProductAttribute_Mapping(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (ProductVariant_ProductAttribute_Mapping item in e.NewItems)
                {
                    item.ProductAttribute = this;
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (ProductVariant_ProductAttribute_Mapping item in e.OldItems)
                {
                    if (ReferenceEquals(item.ProductAttribute, this))
                    {
                        item.ProductAttribute = null;
                    }
                }
            }
        }
    }
}
