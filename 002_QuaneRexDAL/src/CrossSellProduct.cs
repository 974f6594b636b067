namespace QuaneRex.DAL
{
    /// <summary>
    /// Unordered link between two products by id only, with no navigation properties.
    /// </summary>
    public class CrossSellProduct
    {
        public virtual int Id { get; set; }
        public virtual int ProductId1 { get; set; }
        public virtual int ProductId2 { get; set; }
    }
}
