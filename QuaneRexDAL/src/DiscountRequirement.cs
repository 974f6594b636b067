/*
 * Discount requirement row; only its key and discount are used (Discount's fixup).
 */
namespace QuaneRex.DAL
{
    public partial class DiscountRequirement
    {
        public virtual int Id { get; set; }
        public virtual Discount Discount { get; set; }
    }
}
