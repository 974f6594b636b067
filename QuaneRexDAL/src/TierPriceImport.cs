/*
 * One row of a tier-price import, holding the product's Id, name and SKU and the role's Id and
 * name beside the price and quantity; CustomerRoleId may be null and ProcessThis is kept as a
 * string.
 */
using System;

namespace QuaneRex.DAL {
    public class TierPriceImport {
        public virtual string ProcessThis { get; set; }
        public virtual int ProductId { get; set; }
        public virtual string ProductName { get; set; }
        public virtual string Sku { get; set; }
        public virtual decimal Price { get; set; }
        public virtual int Quantity { get; set; }
        public virtual Nullable<int> CustomerRoleId { get; set; }
        public virtual string CustomerRoleName { get; set; }
    }
}
