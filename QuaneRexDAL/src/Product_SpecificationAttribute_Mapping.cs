/*
 * Gives a product a specification attribute option (or a custom value) and how it shows.
 */
namespace QuaneRex.DAL
{
    public partial class Product_SpecificationAttribute_Mapping
    {
        public virtual int Id { get; set; }
        public virtual int ProductId { get; set; }
        public virtual int AttributeTypeId { get; set; }
        public virtual int SpecificationAttributeOptionId { get; set; }
        public virtual string CustomValue { get; set; }
        public virtual bool AllowFiltering { get; set; }
        public virtual bool ShowOnProductPage { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual Product Product { get; set; }
    }
}
