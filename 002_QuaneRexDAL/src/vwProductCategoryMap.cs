namespace QuaneRex.DAL
{
    public partial class vwProductCategoryMap
    {
        /// <summary>
        /// Every instance creates its own nopEntities context as soon as it is constructed, even
        /// though no member shown here reads it.
        /// </summary>
        private nopEntities en = new nopEntities();
        public virtual string Name { get; set; }
        public virtual int CategoryID { get; set; }
        public virtual int ProductID { get; set; }
        public virtual int ProductCategoryID { get; set; }
        public virtual string Sku { get; set; }
    }
}
