/*
 * Plain record of a message template: name, subject, body, BCC addresses, an active flag and an
 * EmailAccountId key, with no logic.
 */
namespace QuaneRex.DAL
{
    public partial class MessageTemplate
    {
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual string BccEmailAddresses { get; set; }
        public virtual string Subject { get; set; }
        public virtual string Body { get; set; }
        public virtual bool IsActive { get; set; }
        public virtual int EmailAccountId { get; set; }
    }
}
