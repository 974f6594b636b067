/*
 * One column of a saved grid layout of the bulk-edit screen: the screen and layout it belongs to,
 * the grid column's name, whether it shows, and its place (CoPosition).
 */
namespace QuaneRex.DAL
{
    public partial class QuaneRexBulkEdit
    {
        public virtual int Id { get; set; }
        public virtual string ScreenName { get; set; }
        public virtual string LayoutName { get; set; }
        public virtual string CoName { get; set; }
        public virtual bool CoIsVisible { get; set; }
        public virtual int CoPosition { get; set; }
    }
}
