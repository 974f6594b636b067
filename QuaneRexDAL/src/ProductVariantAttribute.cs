/*
 * An attribute of a product variant as the attribute XML names it: the Id of its
 * ProductVariant_ProductAttribute_Mapping row (AddProductAttribute writes it as the element's ID).
 */
namespace QuaneRex.DAL
{
    public partial class ProductVariantAttribute
    {
        public virtual int Id { get; set; }
    }
}
