/*
 * Stock row of one combination of a product's attribute values (AttributesXml).
 */
using System;

namespace QuaneRex.DAL
{
    public partial class ProductAttributeCombination
    {
        public virtual int Id { get; set; }
        /// <summary>
        /// A plain id with no navigation property, so the product has to be loaded separately.
        /// </summary>
        public virtual int ProductId { get; set; }
        public virtual string AttributesXml { get; set; }
        public virtual int StockQuantity { get; set; }
        public virtual bool AllowOutOfStockOrders { get; set; }
        public virtual string Sku { get; set; }
        public virtual string ManufacturerPartNumber { get; set; }
        public virtual string Gtin { get; set; }
        /// <summary>
        /// Nullable, unlike the other amounts, so a combination can hold no overriding price at
        /// all.
        /// </summary>
        public virtual Nullable<decimal> OverriddenPrice { get; set; }
    }
}
