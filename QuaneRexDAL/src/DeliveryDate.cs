/*
 * Delivery date text, listed in DisplayOrder for the product screens.
 */
namespace QuaneRex.DAL
{
    public partial class DeliveryDate
    {
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual int DisplayOrder { get; set; }
    }
}
