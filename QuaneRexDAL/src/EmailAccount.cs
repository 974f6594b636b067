/*
 * Stores the settings of one outgoing mail account (address, display name, host, port,
 * credentials, SSL and default-credential flags) and the QueuedEmail items tied to it. The
 * QueuedEmails collection is created on first read as a FixupCollection whose change events run
 * FixupQueuedEmails. That handler points each added email's EmailAccount at this account and
 * clears it on removed emails that still point here. Replacing the collection moves the event
 * subscription from the old collection to the new one.
 */
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Runtime.Serialization.Json;
using System.Xml.Serialization;
using System.Data.Entity.Core.EntityClient;
using System.ComponentModel;
using System.Data.Entity.Core.Objects;
using System.Data.Entity.Core.Objects.DataClasses;

namespace QuaneRex.DAL
{
    public class EmailAccount
    {
        private ICollection<QuaneRex.DAL.QueuedEmail> _queuedEmails;

        public virtual int Id
        {
            get;
            set;
        }

        public virtual string Email
        {
            get;
            set;
        }

        public virtual string DisplayName
        {
            get;
            set;
        }

        public virtual string Host
        {
            get;
            set;
        }

        public virtual int Port
        {
            get;
            set;
        }

        public virtual string Username
        {
            get;
            set;
        }

        public virtual string Password
        {
            get;
            set;
        }

        public virtual bool EnableSsl
        {
            get;
            set;
        }

        public virtual bool UseDefaultCredentials
        {
            get;
            set;
        }


        public virtual ICollection<QuaneRex.DAL.QueuedEmail> QueuedEmails
        {
            get
            {
                // Lazy creation means the getter never returns null, even after the property was
                // set to null; the next read then builds a new empty collection.
                if (_queuedEmails == null)
                {
                    var newCollection = new FixupCollection<QuaneRex.DAL.QueuedEmail>();
                    newCollection.CollectionChanged += FixupQueuedEmails;
                    _queuedEmails = newCollection;
                }
                return _queuedEmails;
            }
            set
            {
                // Only a FixupCollection raises the events the fixup relies on; a collection of
                // another type is stored as is, and changes to it leave the emails' EmailAccount
                // untouched.
                if (!ReferenceEquals(_queuedEmails, value))
                {
                    var previousValue = _queuedEmails as FixupCollection<QuaneRex.DAL.QueuedEmail>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupQueuedEmails;
                    }
                    _queuedEmails = value;
                    var newValue = value as FixupCollection<QuaneRex.DAL.QueuedEmail>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupQueuedEmails;
                    }
                }
            }
        }

        private void FixupQueuedEmails(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (QuaneRex.DAL.QueuedEmail item in e.NewItems)
                {
                    item.EmailAccount = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (QuaneRex.DAL.QueuedEmail item in e.OldItems)
                {
                    // The reference check leaves an email alone if it was already given to another
                    // account before being removed from this one.
                    if (ReferenceEquals(item.EmailAccount, this))
                    {
                        item.EmailAccount = null;
                    }
                }
            }
        }

    }
}
