/*
 * Entity classes whose reference properties keep both ends of each relationship and the matching
 * key value in step. Setting a reference stores it, then calls a Fixup method that removes this
 * object from the old parent's collection, adds it to the new parent's collection and copies the
 * parent's Id into the key. Setting a key to a value that no longer matches the linked object's Id
 * drops that reference instead. Parent-side collections are FixupCollection instances whose
 * CollectionChanged handler sets or clears each item's back-reference, so an edit from either end
 * reaches the other. Loops end because setters return early on an unchanged value and Contains
 * checks come before each Add or Remove.
 */
using System;
using System.Data.Entity.Core.Objects;

namespace QuaneRex.DAL
{
    /// <summary>
    /// One-to-one with CustomerContent, sharing its key so that Id mirrors CustomerContent.Id, and
    /// many-to-one with News through NewsItemId.
    /// </summary>
    public class NewsComment
    {
        private int _id;
        public virtual int Id
        {
            get
            {
                return _id;
            }
            set
            {
                // Writes of the same value return here, which ends the call chain with
                // FixupCustomerContent once Id already matches.
                if (_id != value)
                {
                    // A new Id that no longer matches the linked CustomerContent drops that
                    // reference through its setter, so the old back-link is cleared too; e.g. Id =
                    // 7 while CustomerContent.Id is 4 leaves CustomerContent null and Id 7.
                    if (CustomerContent != null && CustomerContent.Id != value)
                    {
                        CustomerContent = null;
                    }
                    _id = value;
                }
            }
        }
        public virtual string CommentTitle { get; set; }
        public virtual string CommentText { get; set; }
        private int _newsItemId;
        public virtual int NewsItemId
        {
            get
            {
                return _newsItemId;
            }
            set
            {
                if (_newsItemId != value)
                {
                    // Same rule for the News link: a NewsItemId differing from News.Id clears
                    // News, which also removes this comment from that item's NewsComments.
                    if (News != null && News.Id != value)
                    {
                        News = null;
                    }
                    _newsItemId = value;
                }
            }
        }
        private CustomerContent _customerContent;
        public virtual CustomerContent CustomerContent
        {
            get
            {
                return _customerContent;
            }
            set
            {
                // The field is written before the fixup runs, so any call back into this setter
                // from the other side meets an equal reference and returns.
                if (!ReferenceEquals(_customerContent, value))
                {
                    var previousValue = _customerContent;
                    _customerContent = value;
                    FixupCustomerContent(previousValue);
                }
            }
        }

        private News _news;
        public virtual News News
        {
            get
            {
                return _news;
            }
            set
            {
                if (!ReferenceEquals(_news, value))
                {
                    // Keeps the old News so FixupNews can take this comment out of its collection
                    // after the field already holds the new one.
                    var previousValue = _news;
                    _news = value;
                    FixupNews(previousValue);
                }
            }
        }

        private void FixupCustomerContent(CustomerContent previousValue)
        {
            // Clears the old partner's back-link only if it still points here, so a partner
            // already linked to another comment is left alone.
            if (previousValue != null && ReferenceEquals(previousValue.NewsComment, this))
            {
                previousValue.NewsComment = null;
            }

            if (CustomerContent != null)
            {
                CustomerContent.NewsComment = this;
                // Copies the partner's key: setting CustomerContent to one with Id 9 makes Id 9,
                // and the Id setter then sees CustomerContent.Id equal to 9 and keeps the
                // reference.
                if (Id != CustomerContent.Id)
                {
                    Id = CustomerContent.Id;
                }
            }
        }

        private void FixupNews(News previousValue)
        {
            // The Contains guards keep the collection free of duplicates and make Add and Remove
            // no-ops when they have already happened.
            if (previousValue != null && previousValue.NewsComments.Contains(this))
            {
                previousValue.NewsComments.Remove(this);
            }

            if (News != null)
            {
                if (!News.NewsComments.Contains(this))
                {
                    News.NewsComments.Add(this);
                }
                // The key follows the object: a News with Id 12 makes NewsItemId 12, and that
                // setter keeps News because the Ids match.
                if (NewsItemId != News.Id)
                {
                    NewsItemId = News.Id;
                }
            }
        }

    }
    /// <summary>
    /// Usage row linked to one GiftCard and one Order, each through its own key and reference pair
    /// kept in step by the fixups below.
    /// </summary>
    public class GiftCardUsageHistory
    {
        public virtual int Id { get; set; }  
        private int _giftCardId;
        public virtual int GiftCardId
        {
            get
            {
                return _giftCardId;
            }
            set
            {
                if (_giftCardId != value)
                {
                    // A GiftCardId differing from the linked card's Id drops the card, which
                    // removes this row from its GiftCardUsageHistories.
                    if (GiftCard != null && GiftCard.Id != value)
                    {
                        GiftCard = null;
                    }
                    _giftCardId = value;
                }
            }
        }
        private int _usedWithOrderId;
        public virtual int UsedWithOrderId
        {
            get
            {
                return _usedWithOrderId;
            }
            set
            {
                if (_usedWithOrderId != value)
                {
                    // Same rule for the order: a UsedWithOrderId differing from Order.Id clears
                    // Order before the new key is stored.
                    if (Order != null && Order.Id != value)
                    {
                        Order = null;
                    }
                    _usedWithOrderId = value;
                }
            }
        }
        public virtual decimal UsedValue { get; set; }    
        public virtual System.DateTime CreatedOnUtc { get; set; }
        private GiftCard _giftCard;
        public virtual GiftCard GiftCard
        {
            get
            {
                return _giftCard;
            }
            set
            {
                if (!ReferenceEquals(_giftCard, value))
                {
                    var previousValue = _giftCard;
                    _giftCard = value;
                    FixupGiftCard(previousValue);
                }
            }
        }

        private Order _order;
        public virtual Order Order
        {
            get
            {
                return _order;
            }
            set
            {
                if (!ReferenceEquals(_order, value))
                {
                    var previousValue = _order;
                    _order = value;
                    FixupOrder(previousValue);
                }
            }
        }

        private void FixupGiftCard(GiftCard previousValue)
        {
            if (previousValue != null && previousValue.GiftCardUsageHistories.Contains(this))
            {
                previousValue.GiftCardUsageHistories.Remove(this);
            }

            if (GiftCard != null)
            {
                if (!GiftCard.GiftCardUsageHistories.Contains(this))
                {
                    GiftCard.GiftCardUsageHistories.Add(this);
                }
                // Copies the card's Id after the collection update, so the key and reference agree
                // when this returns.
                if (GiftCardId != GiftCard.Id)
                {
                    GiftCardId = GiftCard.Id;
                }
            }
        }

        private void FixupOrder(Order previousValue)
        {
            // The row moves between orders: it leaves the old order's GiftCardUsageHistories
            // before joining the new one.
            if (previousValue != null && previousValue.GiftCardUsageHistories.Contains(this))
            {
                previousValue.GiftCardUsageHistories.Remove(this);
            }

            if (Order != null)
            {
                if (!Order.GiftCardUsageHistories.Contains(this))
                {
                    Order.GiftCardUsageHistories.Add(this);
                }
                if (UsedWithOrderId != Order.Id)
                {
                    UsedWithOrderId = Order.Id;
                }
            }
        }

    }
    /// <summary>
    /// Topic that belongs to one forum and one customer and owns a collection of posts; each link
    /// is kept two-way.
    /// </summary>
    public class Forums_Topic
    {
        public virtual int Id { get; set; }  
        private int _forumId;
        public virtual int ForumId
        {
            get
            {
                return _forumId;
            }
            set
            {
                if (_forumId != value)
                {
                    // A ForumId that differs from the linked forum's Id drops the forum, which
                    // removes this topic from its Forums_Topic list.
                    if (Forums_Forum != null && Forums_Forum.Id != value)
                    {
                        Forums_Forum = null;
                    }
                    _forumId = value;
                }
            }
        }
        private int _customerId;
        public virtual int CustomerId
        {
            get
            {
                return _customerId;
            }
            set
            {
                if (_customerId != value)
                {
                    // Customer link follows the same rule: a mismatched CustomerId clears Customer
                    // before the new value is stored.
                    if (Customer != null && Customer.Id != value)
                    {
                        Customer = null;
                    }
                    _customerId = value;
                }
            }
        }
        public virtual int TopicTypeId { get; set; }      
        public virtual string Subject { get; set; }       
        public virtual int NumPosts { get; set; }         
        public virtual int Views { get; set; }    
        public virtual int LastPostId { get; set; }       
        public virtual int LastPostCustomerId { get; set; }           
        public virtual System.Nullable<System.DateTime> LastPostTime { get; set; }            
        public virtual System.DateTime CreatedOnUtc { get; set; }             
        public virtual System.DateTime UpdatedOnUtc { get; set; }        
        private Customer _customer;
        public virtual Customer Customer
        {
            get
            {
                return _customer;
            }
            set
            {
                if (!ReferenceEquals(_customer, value))
                {
                    var previousValue = _customer;
                    _customer = value;
                    FixupCustomer(previousValue);
                }
            }
        }

        private Forums_Forum _forums_Forum;
        public virtual Forums_Forum Forums_Forum
        {
            get
            {
                return _forums_Forum;
            }
            set
            {
                if (!ReferenceEquals(_forums_Forum, value))
                {
                    var previousValue = _forums_Forum;
                    _forums_Forum = value;
                    FixupForums_Forum(previousValue);
                }
            }
        }

        private System.Collections.Generic.ICollection<Forums_Post> _forums_Post;
        public virtual System.Collections.Generic.ICollection<Forums_Post> Forums_Post
        {
            get
            {
                // Created on first read and subscribed to FixupForums_Post, so adding or removing
                // posts through this collection sets or clears each post's Forums_Topic.
                if (_forums_Post == null)
                {
                    var newCollection = new FixupCollection<Forums_Post>();
                    newCollection.CollectionChanged += FixupForums_Post;
                    _forums_Post = newCollection;
                }
                return _forums_Post;
            }
            set
            {
                if (!ReferenceEquals(_forums_Post, value))
                {
                    // Reassigning moves the handler from the old FixupCollection to the new one; a
                    // value that is not a FixupCollection gets no handler, so edits to it leave
                    // the posts' Forums_Topic untouched.
                    var previousValue = _forums_Post as FixupCollection<Forums_Post>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupForums_Post;
                    }
                    _forums_Post = value;
                    var newValue = value as FixupCollection<Forums_Post>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupForums_Post;
                    }
                }
            }
        }

        private void FixupCustomer(Customer previousValue)
        {
            // Leaving a customer removes this topic from that customer's Forums_Topic only if it
            // is still there.
            if (previousValue != null && previousValue.Forums_Topic.Contains(this))
            {
                previousValue.Forums_Topic.Remove(this);
            }

            if (Customer != null)
            {
                if (!Customer.Forums_Topic.Contains(this))
                {
                    Customer.Forums_Topic.Add(this);
                }
                if (CustomerId != Customer.Id)
                {
                    CustomerId = Customer.Id;
                }
            }
        }

        private void FixupForums_Forum(Forums_Forum previousValue)
        {
            if (previousValue != null && previousValue.Forums_Topic.Contains(this))
            {
                previousValue.Forums_Topic.Remove(this);
            }

            if (Forums_Forum != null)
            {
                // Trace: topic.Forums_Forum = f stores f, then adding to f.Forums_Topic raises f's
                // handler, which sets topic.Forums_Forum = f again and returns at once because the
                // reference is equal; ForumId then becomes f.Id.
                if (!Forums_Forum.Forums_Topic.Contains(this))
                {
                    Forums_Forum.Forums_Topic.Add(this);
                }
                if (ForumId != Forums_Forum.Id)
                {
                    ForumId = Forums_Forum.Id;
                }
            }
        }

        private void FixupForums_Post(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                // Each added post is pointed at this topic through its Forums_Topic setter, so
                // adding from the topic side also sets the post's side.
                foreach (Forums_Post item in e.NewItems)
                {
                    item.Forums_Topic = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (Forums_Post item in e.OldItems)
                {
                    // Only posts that still point here are cleared, so a post already moved to
                    // another topic keeps its new link.
                    if (ReferenceEquals(item.Forums_Topic, this))
                    {
                        item.Forums_Topic = null;
                    }
                }
            }
        }
    }
    /// <summary>
    /// Forum inside a Forums_Group, holding the topics that point to it; the group link and topic
    /// list are kept two-way.
    /// </summary>
    public class Forums_Forum
    {
        public virtual int Id { get; set; }         
        private int _forumGroupId;
        public virtual int ForumGroupId
        {
            get
            {
                return _forumGroupId;
            }
            set
            {
                if (_forumGroupId != value)
                {
                    // A ForumGroupId that no longer matches the linked group's Id drops the group
                    // before the new key is stored.
                    if (Forums_Group != null && Forums_Group.Id != value)
                    {
                        Forums_Group = null;
                    }
                    _forumGroupId = value;
                }
            }
        }
        public virtual string Name { get; set; }      
        public virtual string Description { get; set; }       
        public virtual int NumTopics { get; set; }        
        public virtual int NumPosts { get; set; }         
        public virtual int LastTopicId { get; set; }      
        public virtual int LastPostId { get; set; }       
        public virtual int LastPostCustomerId { get; set; }           
        public virtual System.Nullable<System.DateTime> LastPostTime { get; set; }            
        public virtual int DisplayOrder { get; set; }     
        public virtual System.DateTime CreatedOnUtc { get; set; }             
        public virtual System.DateTime UpdatedOnUtc { get; set; }         
        private Forums_Group _forums_Group;
        public virtual Forums_Group Forums_Group
        {
            get
            {
                return _forums_Group;
            }
            set
            {
                if (!ReferenceEquals(_forums_Group, value))
                {
                    var previousValue = _forums_Group;
                    _forums_Group = value;
                    FixupForums_Group(previousValue);
                }
            }
        }

        private System.Collections.Generic.ICollection<Forums_Topic> _forums_Topic;
        public virtual System.Collections.Generic.ICollection<Forums_Topic> Forums_Topic
        {
            get
            {
                // Lazily created and subscribed to FixupForums_Topic, so the first read of an
                // unset collection never returns null.
                if (_forums_Topic == null)
                {
                    var newCollection = new FixupCollection<Forums_Topic>();
                    newCollection.CollectionChanged += FixupForums_Topic;
                    _forums_Topic = newCollection;
                }
                return _forums_Topic;
            }
            set
            {
                if (!ReferenceEquals(_forums_Topic, value))
                {
                    // The handler follows the collection: unsubscribed from the replaced
                    // FixupCollection and subscribed to the new one if it is also a
                    // FixupCollection.
                    var previousValue = _forums_Topic as FixupCollection<Forums_Topic>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupForums_Topic;
                    }
                    _forums_Topic = value;
                    var newValue = value as FixupCollection<Forums_Topic>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupForums_Topic;
                    }
                }
            }
        }

        private void FixupForums_Group(Forums_Group previousValue)
        {
            // Taking this forum out of the old group's list first keeps it from appearing under
            // two groups.
            if (previousValue != null && previousValue.Forums_Forum.Contains(this))
            {
                previousValue.Forums_Forum.Remove(this);
            }

            if (Forums_Group != null)
            {
                if (!Forums_Group.Forums_Forum.Contains(this))
                {
                    Forums_Group.Forums_Forum.Add(this);
                }
                if (ForumGroupId != Forums_Group.Id)
                {
                    ForumGroupId = Forums_Group.Id;
                }
            }
        }

        private void FixupForums_Topic(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                // Trace from this side: f.Forums_Topic.Add(t) raises this handler, which sets
                // t.Forums_Forum = f; that setter's fixup finds t through Contains when the item
                // is already in the list, adds nothing more, and sets t.ForumId to f.Id.
                foreach (Forums_Topic item in e.NewItems)
                {
                    item.Forums_Forum = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (Forums_Topic item in e.OldItems)
                {
                    // Skips topics that already point to another forum, so removal from a stale
                    // list does not undo a move.
                    if (ReferenceEquals(item.Forums_Forum, this))
                    {
                        item.Forums_Forum = null;
                    }
                }
            }
        }
    }
    /// <summary>
    /// Plain lookup row with only scalar columns and no relationship fixup.
    /// </summary>
    public class TaxCategory
    {
        public virtual int Id { get; set; }         
        public virtual string Name { get; set; }        
        public virtual int DisplayOrder { get; set; }    
    }
    /// <summary>
    /// Points entry linked to a Customer and optionally to the Order it was used with; the order
    /// key is nullable, the customer key is not.
    /// </summary>
    public class RewardPointsHistory
    {
        public virtual int Id { get; set; }  
        /// <summary>
        /// True while a key setter runs, so FixupOrder can tell a cleared Order that came from the
        /// key setter from one set directly.
        /// </summary>
        private bool _settingFK = false;
        private int _customerId;
        public virtual int CustomerId
        {
            get
            {
                return _customerId;
            }
            set
            {
                try
                {
                    // The flag is set inside try and reset in finally, so an exception in the
                    // Customer setter cannot leave it true.
                    _settingFK = true;
                    if (_customerId != value)
                    {
                        if (Customer != null && Customer.Id != value)
                        {
                            Customer = null;
                        }
                        _customerId = value;
                    }
                }
                finally
                {
                    _settingFK = false;
                }
            }
        }
        public virtual int Points { get; set; }        
        public virtual int PointsBalance { get; set; }        
        public virtual decimal UsedAmount { get; set; }              
        public virtual string Message { get; set; }           
        public virtual System.DateTime CreatedOnUtc { get; set; }  
        /// <summary>
        /// Nullable because an entry need not be tied to any order.
        /// </summary>
        private int? _usedWithOrder_Id;
        public virtual int? UsedWithOrder_Id
        {
            get
            {
                return _usedWithOrder_Id;
            }
            set
            {
                try
                {
                    _settingFK = true;
                    if (_usedWithOrder_Id != value)
                    {
                        // Order.Id != value is a lifted comparison: with value null it is true, so
                        // setting UsedWithOrder_Id to null also drops any linked Order.
                        if (Order != null && Order.Id != value)
                        {
                            Order = null;
                        }
                        _usedWithOrder_Id = value;
                    }
                }
                finally
                {
                    _settingFK = false;
                }
            }
        }
        private Customer _customer;
        public virtual Customer Customer
        {
            get
            {
                return _customer;
            }
            set
            {
                if (!ReferenceEquals(_customer, value))
                {
                    var previousValue = _customer;
                    _customer = value;
                    FixupCustomer(previousValue);
                }
            }
        }

        private Order _order;
        public virtual Order Order
        {
            get
            {
                return _order;
            }
            set
            {
                if (!ReferenceEquals(_order, value))
                {
                    var previousValue = _order;
                    _order = value;
                    FixupOrder(previousValue);
                }
            }
        }

        private void FixupCustomer(Customer previousValue)
        {
            if (previousValue != null && previousValue.RewardPointsHistories.Contains(this))
            {
                previousValue.RewardPointsHistories.Remove(this);
            }

            if (Customer != null)
            {
                if (!Customer.RewardPointsHistories.Contains(this))
                {
                    Customer.RewardPointsHistories.Add(this);
                }
                // CustomerId is not nullable, so setting Customer to null leaves the last key in
                // place; only a non-null customer rewrites it.
                if (CustomerId != Customer.Id)
                {
                    CustomerId = Customer.Id;
                }
            }
        }

        private void FixupOrder(Order previousValue)
        {
            if (previousValue != null && previousValue.RewardPointsHistories.Contains(this))
            {
                previousValue.RewardPointsHistories.Remove(this);
            }

            if (Order != null)
            {
                if (!Order.RewardPointsHistories.Contains(this))
                {
                    Order.RewardPointsHistories.Add(this);
                }
                // Copies the order's Id; the key setter then sees Order.Id equal to the value and
                // keeps the reference.
                if (UsedWithOrder_Id != Order.Id)
                {
                    UsedWithOrder_Id = Order.Id;
                }
            }
            else if (!_settingFK)
            {
                // Runs only when Order was cleared directly: with UsedWithOrder_Id 3, Order = null
                // gives UsedWithOrder_Id null. When the key setter clears Order (UsedWithOrder_Id
                // = 5 while Order.Id is 3), _settingFK is true, this is skipped, and the setter
                // stores 5.
                UsedWithOrder_Id = null;
            }
        }
    }
    /// <summary>
    /// Plain row with nullable columns and no navigation properties or fixup.
    /// </summary>
    public class QuaneRexAttrHeader
    {
        public virtual int Id { get; set; }
        public virtual Nullable<int> ProductAttributeId { get; set; }
        public virtual string GroupName { get; set; }
        public virtual Nullable<System.DateTime> crdate { get; set; }
    }
    /// <summary>
    /// Log entry with an optional Customer; CustomerId is nullable and kept in step with the
    /// Customer reference.
    /// </summary>
    public class Log
    {
        public virtual int Id { get; set; }
        public virtual int LogLevelId { get; set; }
        public virtual string ShortMessage { get; set; }
        public virtual string FullMessage { get; set; }
        public virtual string IpAddress { get; set; }
        /// <summary>
        /// Set while CustomerId is being written so FixupCustomer does not null the key that the
        /// setter is replacing.
        /// </summary>
        private bool _settingFK = false;
        private Nullable<int> _customerId;

        public virtual Nullable<int> CustomerId
        {
            get { return _customerId; }
            set
            {
                try
                {
                    _settingFK = true;
                    if (_customerId != value)
                    {
                        // Lifted comparison with a nullable value: setting CustomerId to null
                        // makes Customer.Id != null true, so the linked customer is dropped and
                        // its Logs no longer hold this entry.
                        if (Customer != null && Customer.Id != value)
                        {
                            Customer = null;
                        }

                        _customerId = value;
                    }
                }
                finally
                {
                    _settingFK = false;
                }
            }
        }
        public virtual string PageUrl { get; set; }
        public virtual string ReferrerUrl { get; set; }
        public virtual System.DateTime CreatedOnUtc { get; set; }
        private Customer _customer;
        // Navigation Properties

        public virtual Customer Customer
        {
            get
            {
                return _customer;
            }
            set
            {
                if (!ReferenceEquals(_customer, value))
                {
                    var previousValue = _customer;
                    _customer = value;
                    FixupCustomer(previousValue);
                }
            }
        }

        // Methods
        private void FixupCustomer(Customer previousValue)
        {
            // The entry leaves the old customer's Logs before joining the new one, so it sits in
            // at most one customer's list via this path.
            if (previousValue != null && previousValue.Logs.Contains(this))
            {
                previousValue.Logs.Remove(this);
            }

            if (Customer != null)
            {
                if (!Customer.Logs.Contains(this))
                {
                    Customer.Logs.Add(this);
                }
                if (CustomerId != Customer.Id)
                {
                    // A customer with Id 12 makes CustomerId 12; the nested setter keeps Customer
                    // because the Ids match.
                    CustomerId = Customer.Id;
                }
            }
            else if (!_settingFK)
            {
                // Direct Customer = null also clears the key, e.g. CustomerId 12 becomes null;
                // skipped when CustomerId's own setter cleared Customer.
                CustomerId = null;
            }
        }
    }
}
