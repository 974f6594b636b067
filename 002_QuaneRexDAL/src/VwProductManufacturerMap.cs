namespace QuaneRex.DAL
{
    /// <summary>
    /// Flat row of a product-to-manufacturer mapping view.
    /// </summary>
    public class vwProductManufacturerMap
    {
        /// <summary>
        /// Each instance opens its own context that no member here uses.
        /// </summary>
        private nopEntities en = new nopEntities();
        public virtual string Name { get; set; }
        public virtual int ManufacturerID { get; set; }
        public virtual int ProductID { get; set; }
        public virtual string ManufacturerName { get; set; }
    }
}
