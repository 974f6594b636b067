/*
 * A store of the shop: its name, addresses and company details.
 */
namespace QuaneRex.DAL
{
    public partial class Store
    {
        /// <summary>
        /// Setting, TierPrice and StoreMapping each carry an int StoreId field that matches this
        /// key by name.
        /// </summary>
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual string Url { get; set; }
        public virtual bool SslEnabled { get; set; }
        public virtual string SecureUrl { get; set; }
        /// <summary>
        /// Hosts is one string, not a list; splitting it into host names is left to whatever reads
        /// it.
        /// </summary>
        public virtual string Hosts { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual string CompanyName { get; set; }
        public virtual string CompanyAddress { get; set; }
        public virtual string CompanyPhoneNumber { get; set; }
        public virtual string CompanyVat { get; set; }
    }
}
