/*
 * Store external sign-in record row. Only its entity set in nopEntities names it; no code reads a member, so it
 * carries just the key.
 */
namespace QuaneRex.DAL
{
    public partial class ExternalAuthenticationRecord
    {
        public virtual int Id { get; set; }
    }
}
