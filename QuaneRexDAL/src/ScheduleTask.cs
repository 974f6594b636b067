/*
 * Plain record of a scheduled task with no logic. It holds a name, a Seconds value, a Type string,
 * Enabled and StopOnError flags, and three nullable UTC timestamps for the last start, end and
 * success.
 */
using System;

namespace QuaneRex.DAL
{
    public partial class ScheduleTask
    {
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual int Seconds { get; set; }
        public virtual string Type { get; set; }
        public virtual bool Enabled { get; set; }
        public virtual bool StopOnError { get; set; }
        public virtual Nullable<System.DateTime> LastStartUtc { get; set; }
        public virtual Nullable<System.DateTime> LastEndUtc { get; set; }
        public virtual Nullable<System.DateTime> LastSuccessUtc { get; set; }
    }
}
