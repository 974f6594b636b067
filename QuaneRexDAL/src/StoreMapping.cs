/*
 * Limits an entity (EntityName, e.g. "Category", with EntityId) to one store.
 */
namespace QuaneRex.DAL
{
    public partial class StoreMapping
    {
        public virtual int Id { get; set; }
        public virtual int EntityId { get; set; }
        public virtual string EntityName { get; set; }
        public virtual int StoreId { get; set; }
    }
}
