/*
 * Address row; only its key and state are used (StateProvince's fixup).
 */
namespace QuaneRex.DAL
{
    public partial class Address
    {
        public virtual int Id { get; set; }
        public virtual StateProvince StateProvince { get; set; }
    }
}
