/*
 * Represents a forum post tied to one topic and one customer, and keeps each foreign-key id in
 * step with its matching navigation reference in memory. Setting a navigation reference moves this
 * post from the old parent's Forums_Post collection to the new one and copies the parent's Id into
 * the key. Setting a key to an id the current parent lacks drops that reference.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.Data.Entity.Core.Objects.DataClasses;

namespace QuaneRex.DAL
{
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    public class Forums_Post
    {
        #region Primitive Properties
    
        public virtual int Id
        {
            get;
            set;
        }
    
        public virtual int TopicId
        {
            get { return _topicId; }
            set
            {
                // Example: with Forums_Topic.Id 7, setting TopicId to 9 clears Forums_Topic and
                // stores 9, while setting 7 keeps the topic; an unchanged value does nothing.
                if (_topicId != value)
                {
                    if (this.Forums_Topic != null && this.Forums_Topic.Id != value)
                    {
                        this.Forums_Topic = null;
                    }
                    _topicId = value;
                }
            }
        }
        private int _topicId;
    
        public virtual int CustomerId
        {
            get { return _customerId; }
            set
            {
                // Same rule as TopicId: a new id that differs from the attached Customer's Id
                // detaches the Customer, so the key wins over the reference.
                if (_customerId != value)
                {
                    if (this.Customer != null && this.Customer.Id != value)
                    {
                        this.Customer = null;
                    }
                    _customerId = value;
                }
            }
        }
        private int _customerId;
    
        public virtual string Text
        {
            get;
            set;
        }
    
        public virtual string IPAddress
        {
            get;
            set;
        }
    
        public virtual System.DateTime CreatedOnUtc
        {
            get;
            set;
        }
    
        public virtual System.DateTime UpdatedOnUtc
        {
            get;
            set;
        }

        #endregion

        #region Navigation Properties
    
        public virtual Customer Customer
        {
            get { return _customer; }
            set
            {
                if (!ReferenceEquals(_customer, value))
                {
                    var previousValue = _customer;
                    // The field is stored before the fixup runs so the fixup reads the new
                    // Customer, and any re-entry into this setter with the same object stops at
                    // the reference check.
                    _customer = value;
                    FixupCustomer(previousValue);
                }
            }
        }
        private Customer _customer;
    
        public virtual Forums_Topic Forums_Topic
        {
            get { return _forums_Topic; }
            set
            {
                if (!ReferenceEquals(_forums_Topic, value))
                {
                    var previousValue = _forums_Topic;
                    _forums_Topic = value;
                    FixupForums_Topic(previousValue);
                }
            }
        }
        private Forums_Topic _forums_Topic;

        #endregion

        #region Association Fixup

        private void FixupCustomer(Customer previousValue)
        {
            // Removal from the old customer's list happens first; a post that was never listed
            // there is left alone.
            if (previousValue != null && previousValue.Forums_Post.Contains(this))
            {
                previousValue.Forums_Post.Remove(this);
            }
    
            if (Customer != null)
            {
                if (!Customer.Forums_Post.Contains(this))
                {
                    Customer.Forums_Post.Add(this);
                }
                // Copying the Id goes through the CustomerId setter, which keeps Customer because
                // the ids now match.
                if (CustomerId != Customer.Id)
                {
                    CustomerId = Customer.Id;
                }
            }
        }
    
        /// <summary>
        /// Mirrors FixupCustomer for the topic: the post leaves the old topic's list, joins the new
        /// one once, and takes its Id as TopicId. Setting null only removes it from the old list.
        /// </summary>
        private void FixupForums_Topic(Forums_Topic previousValue)
        {
            if (previousValue != null && previousValue.Forums_Post.Contains(this))
            {
                previousValue.Forums_Post.Remove(this);
            }
    
            if (Forums_Topic != null)
            {
                if (!Forums_Topic.Forums_Post.Contains(this))
                {
                    Forums_Topic.Forums_Post.Add(this);
                }
                if (TopicId != Forums_Topic.Id)
                {
                    TopicId = Forums_Topic.Id;
                }
            }
        }

        #endregion
    }
}
