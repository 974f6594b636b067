/*
 * Stored slug for one entity, identified by EntityName and EntityId, per language, with an
 * IsActive flag.
 */
namespace QuaneRex.DAL
{
public class UrlRecord
{
    public int Id { get; set; }
    public int EntityId { get; set; }
    public string EntityName { get; set; }
    public string Slug { get; set; }
    public bool IsActive { get; set; }
    public int LanguageId { get; set; }
}
}
