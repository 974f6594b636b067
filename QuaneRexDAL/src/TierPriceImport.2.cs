/*
 * Flat record for one tier price row in an import or export sheet: product and variant ids with
 * names, SKU, price, quantity, an optional customer role id and name, and a ProcessThis text flag.
 */
using System;

namespace QuaneRex.DAL
{
    public class TierPriceImport 
    {
        public virtual string ProcessThis { get; set; }
        public virtual int ProductId { get; set; }
        public virtual string ProductName { get; set; }
        public virtual int ProductVariantId { get; set; }
        public virtual string ProductVariantName { get; set; }
        public virtual string Sku { get; set; }
        public virtual decimal Price { get; set; }
        public virtual int Quantity { get; set; }
        public virtual Nullable<int> CustomerRoleId { get; set; }
        public virtual string CustomerRoleName { get; set; }
    }
}
