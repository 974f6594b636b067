/*
 * Store shipping-by-weight rate row. Only its entity set in nopEntities names it; no code reads a member, so it
 * carries just the key.
 */
namespace QuaneRex.DAL
{
    public partial class ShippingByWeight
    {
        public virtual int Id { get; set; }
    }
}
