/*
 * Store dimension unit row. Only its entity set in nopEntities names it; no code reads a member, so it
 * carries just the key.
 */
namespace QuaneRex.DAL
{
    public partial class MeasureDimension
    {
        public virtual int Id { get; set; }
    }
}
