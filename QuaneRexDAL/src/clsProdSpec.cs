/*
 * A product's specification as the grids show it: the mapping's id ("0" when the product has no
 * option of that attribute), then attribute and option, id and name. The grid reaches the columns
 * by position, in this order.
 */
namespace QuaneRex.DAL
{
    public partial class clsProdSpec
    {
        public virtual string Id { get; set; }
        public virtual string SpecificationAttributeId { get; set; }
        public virtual string SpecificationAttributeName { get; set; }
        public virtual string SpecificationAttributeOptionId { get; set; }
        public virtual string SpecificationAttributeOptionName { get; set; }
    }
}
