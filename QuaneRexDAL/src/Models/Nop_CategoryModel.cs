/*
 * Model of a category as the category services hand it on. The services create one per instance
 * (svcManufacturer, Nop_Category) but fill no member of it yet.
 */
namespace QuaneRex.DAL.Models
{
    public class Nop_CategoryModel
    {
    }
}
