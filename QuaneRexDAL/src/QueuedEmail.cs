/*
 * Carries an email's sender, recipients, copies, subject, body, priority, try count and optional
 * sent time. It also keeps EmailAccountId, the EmailAccount reference and that account's
 * QueuedEmails collection in step with one another. Setting EmailAccount runs FixupEmailAccount,
 * which takes the email out of the previous account's collection, adds it to the new one and
 * copies the account's Id. Setting a different EmailAccountId clears a reference whose Id no
 * longer matches.
 */
namespace QuaneRex.DAL
{
    using System;
    using System.Collections.Generic;
    using System.Data.Entity.Core.EntityClient;
    using System.Data.Entity.Core.Objects;
    using System.Data.Entity.Core.Objects.DataClasses;
    using System.Linq;
    using System.Xml.Serialization;
    
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    public class QueuedEmail
    {
        #region Primitive Properties
    
        /// <summary>
        /// No Metadata Documentation available.
        /// </summary>
        public virtual int Id
        {
            get;
            set;
        }
    
        public virtual int Priority
        {
            get;
            set;
        }
    
        public virtual string From
        {
            get;
            set;
        }
    
        public virtual string FromName
        {
            get;
            set;
        }
    
        public virtual string To
        {
            get;
            set;
        }
    
        public virtual string ToName
        {
            get;
            set;
        }
    
        public virtual string CC
        {
            get;
            set;
        }
    
        public virtual string Bcc
        {
            get;
            set;
        }
    
        public virtual string Subject
        {
            get;
            set;
        }
    
        public virtual string Body
        {
            get;
            set;
        }
    
        public virtual System.DateTime CreatedOnUtc
        {
            get;
            set;
        }
    
        public virtual int SentTries
        {
            get;
            set;
        }
    
        public virtual Nullable<System.DateTime> SentOnUtc
        {
            get;
            set;
        }
    
        public virtual int EmailAccountId
        {
            get { return _emailAccountId; }
            set
            {
                // An unchanged value is ignored, so assigning the same id again keeps the
                // EmailAccount reference.
                if (_emailAccountId != value)
                {
                    // With an EmailAccount whose Id is 2, setting EmailAccountId to 9 clears the
                    // reference, which removes the email from account 2's QueuedEmails, and then 9
                    // is stored.
                    if (this.EmailAccount != null && this.EmailAccount.Id != value)
                    {
                        this.EmailAccount = null;
                    }
                    _emailAccountId = value;
                }
            }
        }
        private int _emailAccountId;

        #endregion
        #region Navigation Properties
    
        /// <summary>
        /// Left out of XML serialization, so a serialized email names its account only through
        /// EmailAccountId.
        /// </summary>
        [XmlIgnoreAttribute()]
        public virtual EmailAccount EmailAccount
        {
            get { return _emailAccount; }
            set
            {
                // Only a different object counts as a change, so assigning the same account again
                // skips the fixup.
                if (!ReferenceEquals(_emailAccount, value))
                {
                    var previousValue = _emailAccount;
                    _emailAccount = value;
                    FixupEmailAccount(previousValue);
                }
            }
        }
        private EmailAccount _emailAccount;

        #endregion
        #region Association Fixup
    
        private void FixupEmailAccount(EmailAccount previousValue)
        {
            if (previousValue != null && previousValue.QueuedEmails.Contains(this))
            {
                previousValue.QueuedEmails.Remove(this);
            }
    
            // When the account is set to null, only the removal above happens, and EmailAccountId
            // keeps the previous account's id.
            if (EmailAccount != null)
            {
                // The Contains check keeps the email from being listed twice in the account's
                // collection.
                if (!EmailAccount.QueuedEmails.Contains(this))
                {
                    EmailAccount.QueuedEmails.Add(this);
                }
                if (EmailAccountId != EmailAccount.Id)
                {
                    // This does not clear EmailAccount again, because the EmailAccountId setter
                    // does that only when the account's Id differs from the value being set, and
                    // here they are equal.
                    EmailAccountId = EmailAccount.Id;
                }
            }
        }

        #endregion
    }
}
