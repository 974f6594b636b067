/*
 * Manufacturer (brand) with its page settings, meta texts and the product mappings.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class Manufacturer
    {
        /// <summary>
        /// Every member is virtual, so a proxy type derived at run time can override any of them;
        /// nothing in the class computes or checks a value.
        /// </summary>
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual string Description { get; set; }
        public virtual int ManufacturerTemplateId { get; set; }
        public virtual string MetaKeywords { get; set; }
        public virtual string MetaDescription { get; set; }
        public virtual string MetaTitle { get; set; }
        public virtual int PictureId { get; set; }
        public virtual int PageSize { get; set; }
        public virtual bool AllowCustomersToSelectPageSize { get; set; }
        public virtual string PageSizeOptions { get; set; }
        public virtual string PriceRanges { get; set; }
        public virtual bool LimitedToStores { get; set; }
        public virtual bool Published { get; set; }
        public virtual bool Deleted { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual DateTime CreatedOnUtc { get; set; }
        public virtual DateTime UpdatedOnUtc { get; set; }
        /// <summary>
        /// The getter builds an empty FixupCollection on the first read, so code can add product
        /// mappings to a new manufacturer without a null check; assigning null just makes the next
        /// read build a fresh empty one.
        /// </summary>
        public virtual ICollection<Product_Manufacturer_Mapping> Product_Manufacturer_Mapping
        {
            get { return _product_Manufacturer_Mapping ?? (_product_Manufacturer_Mapping = new FixupCollection<Product_Manufacturer_Mapping>()); }
            set { _product_Manufacturer_Mapping = value; }
        }
        /// <summary>
        /// Stays null until the collection is first read or assigned.
        /// </summary>
        private ICollection<Product_Manufacturer_Mapping> _product_Manufacturer_Mapping;
    }
}
