/*
 * Store customer. The login screen finds one by user name or e-mail (svcCust), refuses a deleted
 * or inactive account, checks the administrator role through CustomerRoles and compares the
 * password in the format PasswordFormatId names (0 clear, 1 hashed with PasswordSalt, 2 encrypted).
 * The other members are what the fixups of related rows touch.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class Customer
    {
        public virtual int Id { get; set; }
        public virtual string Username { get; set; }
        public virtual string Email { get; set; }
        public virtual string Password { get; set; }
        public virtual int PasswordFormatId { get; set; }
        public virtual string PasswordSalt { get; set; }
        public virtual bool Active { get; set; }
        public virtual bool Deleted { get; set; }
        public virtual Currency Currency { get; set; }
        public virtual Language Language { get; set; }
        public virtual ICollection<CustomerRole> CustomerRoles
        {
            get { return _customerRoles ?? (_customerRoles = new FixupCollection<CustomerRole>()); }
            set { _customerRoles = value; }
        }
        private ICollection<CustomerRole> _customerRoles;
        public virtual ICollection<CustomerContent> CustomerContents
        {
            get { return _customerContents ?? (_customerContents = new FixupCollection<CustomerContent>()); }
            set { _customerContents = value; }
        }
        private ICollection<CustomerContent> _customerContents;
        public virtual ICollection<Forums_Post> Forums_Post
        {
            get { return _forums_Post ?? (_forums_Post = new FixupCollection<Forums_Post>()); }
            set { _forums_Post = value; }
        }
        private ICollection<Forums_Post> _forums_Post;
        public virtual ICollection<Forums_Topic> Forums_Topic
        {
            get { return _forums_Topic ?? (_forums_Topic = new FixupCollection<Forums_Topic>()); }
            set { _forums_Topic = value; }
        }
        private ICollection<Forums_Topic> _forums_Topic;
        public virtual ICollection<Log> Logs
        {
            get { return _logs ?? (_logs = new FixupCollection<Log>()); }
            set { _logs = value; }
        }
        private ICollection<Log> _logs;
        public virtual ICollection<RewardPointsHistory> RewardPointsHistories
        {
            get { return _rewardPointsHistories ?? (_rewardPointsHistories = new FixupCollection<RewardPointsHistory>()); }
            set { _rewardPointsHistories = value; }
        }
        private ICollection<RewardPointsHistory> _rewardPointsHistories;
    }
}
