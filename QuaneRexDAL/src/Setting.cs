/*
 * Store setting: a Name/Value pair, per store (StoreId 0 = all stores).
 */
namespace QuaneRex.DAL
{
    public partial class Setting
    {
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual string Value { get; set; }
        public virtual int StoreId { get; set; }
    }
}
