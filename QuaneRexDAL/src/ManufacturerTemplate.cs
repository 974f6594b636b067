/*
 * Plain record of a manufacturer template's name, view path and display order, with no logic.
 */
namespace QuaneRex.DAL
{
    public partial class ManufacturerTemplate
    {
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual string ViewPath { get; set; }
        public virtual int DisplayOrder { get; set; }
    }
}
