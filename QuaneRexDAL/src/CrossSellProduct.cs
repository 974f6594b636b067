namespace QuaneRex.DAL
{
    /// <summary>
    /// Unordered link between two products by id only, with no navigation properties.
    /// Product1Name and Product2Name are no columns: the services fill them in memory for the grids.
    /// </summary>
    public class CrossSellProduct
    {
        public virtual int Id { get; set; }
        public virtual int ProductId1 { get; set; }
        public virtual int ProductId2 { get; set; }
        public virtual string Product1Name { get; set; }
        public virtual string Product2Name { get; set; }
    }
}
