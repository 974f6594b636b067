/*
 * Activity log row; only its key and log type are used (ActivityLogType's fixup).
 */
namespace QuaneRex.DAL
{
    public partial class ActivityLog
    {
        public virtual int Id { get; set; }
        public virtual ActivityLogType ActivityLogType { get; set; }
    }
}
