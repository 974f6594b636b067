/*
 * Plain data holder pairing a slug with an entity, given by EntityId and EntityName, and a
 * LanguageId.
 */
namespace QuaneRex.DAL
{
    public partial class UrlRecord
    {
        public virtual int Id { get; set; }
        public virtual int EntityId { get; set; }
        public virtual string EntityName { get; set; }
        public virtual string Slug { get; set; }
        public virtual int LanguageId { get; set; }
    }
}
