/*
 * Stored tax category record with an Id, a name and a DisplayOrder.
 */
namespace QuaneRex.DAL
{
public class TaxCategory
{
    public int Id { get; set; }
    public string Name { get; set; }
    public int DisplayOrder { get; set; }
}
}
