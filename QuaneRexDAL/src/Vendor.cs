/*
 * Vendor, listed by name for the product screens.
 */
namespace QuaneRex.DAL
{
    public partial class Vendor
    {
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
    }
}
