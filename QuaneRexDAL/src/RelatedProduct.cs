/*
 * Related-products link (ProductId1 shows ProductId2). Product1Name and Product2Name are no
 * columns: the services fill them in memory for the grids.
 */
namespace QuaneRex.DAL
{
    public partial class RelatedProduct
    {
        public virtual int Id { get; set; }
        public virtual int ProductId1 { get; set; }
        public virtual int ProductId2 { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual string Product1Name { get; set; }
        public virtual string Product2Name { get; set; }
    }
}
