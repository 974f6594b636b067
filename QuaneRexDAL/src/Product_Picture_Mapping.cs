/*
 * Links a product to one of its pictures, in DisplayOrder.
 */
namespace QuaneRex.DAL
{
    public partial class Product_Picture_Mapping
    {
        public virtual int Id { get; set; }
        public virtual int ProductId { get; set; }
        public virtual int PictureId { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual Product Product { get; set; }
    }
}
