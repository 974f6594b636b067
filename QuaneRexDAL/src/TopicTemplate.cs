/*
 * Stored page template record with a name, a view path and a DisplayOrder.
 */
namespace QuaneRex.DAL
{
public class TopicTemplate
{
    public int Id { get; set; }
    public string Name { get; set; }
    public string ViewPath { get; set; }
    public int DisplayOrder { get; set; }
}
}
