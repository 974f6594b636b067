/*
 * One option (value) of a specification attribute.
 */
namespace QuaneRex.DAL
{
    public partial class SpecificationAttributeOption
    {
        public virtual int Id { get; set; }
        /// <summary>
        /// Key of the parent specification attribute; the SpecificationAttribute property below is
        /// a plain accessor, so setting one leaves the other unchanged.
        /// </summary>
        public virtual int SpecificationAttributeId { get; set; }
        public virtual string Name { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual SpecificationAttribute SpecificationAttribute { get; set; }
    }
}
