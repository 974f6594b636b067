/*
 * Plain record linking an entity, by EntityId and EntityName, to a CustomerRoleId, with no logic.
 */
namespace QuaneRex.DAL
{
    public partial class AclRecord
    {
        public virtual int Id { get; set; }
        public virtual int EntityId { get; set; }
        public virtual string EntityName { get; set; }
        public virtual int CustomerRoleId { get; set; }
    }
}
