/*
 * One value of a product's attribute, with its price, weight and cost adjustments.
 */
namespace QuaneRex.DAL
{
    public partial class ProductAttributeValue
    {
        public virtual int Id { get; set; }
        /// <summary>
        /// Points at the Product_ProductAttribute_Mapping row whose ProductAttributeValues
        /// collection holds this value.
        /// </summary>
        public virtual int ProductAttributeMappingId { get; set; }
        public virtual int AttributeValueTypeId { get; set; }
        public virtual int AssociatedProductId { get; set; }
        public virtual string Name { get; set; }
        public virtual string ColorSquaresRgb { get; set; }
        /// <summary>
        /// PriceAdjustment, WeightAdjustment and Cost are decimals, so summing them keeps exact
        /// base-10 amounts without binary rounding.
        /// </summary>
        public virtual decimal PriceAdjustment { get; set; }
        public virtual decimal WeightAdjustment { get; set; }
        public virtual decimal Cost { get; set; }
        public virtual int Quantity { get; set; }
        public virtual bool IsPreSelected { get; set; }
        public virtual int DisplayOrder { get; set; }
        /// <summary>
        /// DisplayOrder and PictureId are plain ints, so neither can be null; each is 0 on a new
        /// instance.
        /// </summary>
        public virtual int PictureId { get; set; }
    }
}
