/*
 * Store generic attribute row. Only its entity set in nopEntities names it; no code reads a member, so it
 * carries just the key.
 */
namespace QuaneRex.DAL
{
    public partial class GenericAttribute
    {
        public virtual int Id { get; set; }
    }
}
