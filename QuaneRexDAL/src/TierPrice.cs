/*
 * Stored tier price for a product, store and quantity; CustomerRoleId may be null, and the linked
 * role and product are reached through virtual properties.
 */
using System;

namespace QuaneRex.DAL
{
public class TierPrice
{
    public int Id { get; set; }
    public Nullable<int> CustomerRoleId { get; set; }
    public int Quantity { get; set; }
    public decimal Price { get; set; }
    public virtual CustomerRole CustomerRole { get; set; }
}
}
