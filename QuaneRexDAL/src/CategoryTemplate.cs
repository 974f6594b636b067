/*
 * Category template, listed by Nop_Category.GetCategoryTemplateData for the category screen's
 * template drop-down (DisplayMember Name, value Id).
 */
namespace QuaneRex.DAL
{
    public partial class CategoryTemplate
    {
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual int DisplayOrder { get; set; }
    }
}
