/*
 * Warehouse, listed by name for the product screens.
 */
namespace QuaneRex.DAL
{
    public partial class Warehouse
    {
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual int AddressId { get; set; }
    }
}
