/*
 * Holds one piece of customer-posted content and keeps its navigation properties and the
 * CustomerId key consistent with the objects on the other side. Each reference setter stores the
 * new value first and then calls a matching Fixup method with the previous one, which detaches the
 * old partner and attaches the new. Customer and PollAnswer are many-to-one, so their fixups edit
 * those objects' CustomerContents collections. BlogComment, NewsComment, ProductReview and
 * ProductReviewHelpfulness are one-to-one, so their fixups set the partner's CustomerContent
 * pointer. Only Customer has a key property that fixup keeps in step.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class CustomerContent
    {
        private int _customerId;
        private BlogComment _blogComment;
        private Customer _customer;
        private NewsComment _newsComment;
        private ProductReview _productReview;
        private ProductReviewHelpfulness _productReviewHelpfulness;
        private PollAnswer _pollAnswer;
    
        public virtual int Id { get; set; }
        /// <summary>
        /// Changing the key drops a loaded Customer whose Id no longer matches, so the key and the
        /// reference never disagree; a Customer whose Id equals the new value is kept.
        /// </summary>
        public virtual int CustomerId
        {
            get { return _customerId; }
            set
            {
                if (_customerId != value)
                {
                    if (Customer != null && Customer.Id != value)
                    {
                        Customer = null;
                    }
                    _customerId = value;
                }
            }
        }
        public virtual string IpAddress { get; set; }
        public virtual bool IsApproved { get; set; }
        public virtual System.DateTime CreatedOnUtc { get; set; }
        public virtual System.DateTime UpdatedOnUtc { get; set; }
    
        public virtual BlogComment BlogComment
        {
            get { return _blogComment; }
            set
            {
                // The ReferenceEquals guard makes reassigning the current object a no-op, so if
                // the same comment is assigned again, for instance from the partner's side, no
                // fixup runs.
                if (!ReferenceEquals(_blogComment, value))
                {
                    var previousValue = _blogComment;
                    _blogComment = value;
                    FixupBlogComment(previousValue);
                }
            }
        }
        public virtual Customer Customer
        {
            get { return _customer; }
            set
            {
                // _customer is written before FixupCustomer runs so that, when fixup syncs
                // CustomerId, the key setter sees a matching Customer and keeps it.
                if (!ReferenceEquals(_customer, value))
                {
                    var previousValue = _customer;
                    _customer = value;
                    FixupCustomer(previousValue);
                }
            }
        }
        public virtual NewsComment NewsComment
        {
            get { return _newsComment; }
            set
            {
                if (!ReferenceEquals(_newsComment, value))
                {
                    var previousValue = _newsComment;
                    _newsComment = value;
                    FixupNewsComment(previousValue);
                }
            }
        }
        public virtual ProductReview ProductReview
        {
            get { return _productReview; }
            set
            {
                if (!ReferenceEquals(_productReview, value))
                {
                    var previousValue = _productReview;
                    _productReview = value;
                    FixupProductReview(previousValue);
                }
            }
        }
        public virtual ProductReviewHelpfulness ProductReviewHelpfulness
        {
            get { return _productReviewHelpfulness; }
            set
            {
                if (!ReferenceEquals(_productReviewHelpfulness, value))
                {
                    var previousValue = _productReviewHelpfulness;
                    _productReviewHelpfulness = value;
                    FixupProductReviewHelpfulness(previousValue);
                }
            }
        }
        public virtual PollAnswer PollAnswer
        {
            get { return _pollAnswer; }
            set
            {
                if (!ReferenceEquals(_pollAnswer, value))
                {
                    var previousValue = _pollAnswer;
                    _pollAnswer = value;
                    FixupPollAnswer(previousValue);
                }
            }
        }
    
        /// <summary>
        /// Clears the old comment's back pointer only while it still points here, so a comment
        /// already attached to other content is left alone. It then points the new comment at this
        /// object.
        /// </summary>
        private void FixupBlogComment(BlogComment previousValue)
        {
            if (previousValue != null && ReferenceEquals(previousValue.CustomerContent, this))
            {
                previousValue.CustomerContent = null;
            }
    
            if (BlogComment != null)
            {
                BlogComment.CustomerContent = this;
            }
        }
    
        /// <summary>
        /// Trace: assigning a Customer with Id 7 while CustomerId is 0 removes this from the old
        /// customer's CustomerContents and adds it to customer 7's if absent. It then sets
        /// CustomerId to 7, and the key setter sees Customer.Id equal to 7 and keeps the reference.
        /// Setting Customer to null only removes this from the old collection and leaves CustomerId
        /// unchanged.
        /// </summary>
        private void FixupCustomer(Customer previousValue)
        {
            if (previousValue != null && previousValue.CustomerContents.Contains(this))
            {
                previousValue.CustomerContents.Remove(this);
            }
    
            if (Customer != null)
            {
                if (!Customer.CustomerContents.Contains(this))
                {
                    Customer.CustomerContents.Add(this);
                }
                if (CustomerId != Customer.Id)
                {
                    CustomerId = Customer.Id;
                }
            }
        }
    
        private void FixupNewsComment(NewsComment previousValue)
        {
            if (previousValue != null && ReferenceEquals(previousValue.CustomerContent, this))
            {
                previousValue.CustomerContent = null;
            }
    
            if (NewsComment != null)
            {
                NewsComment.CustomerContent = this;
            }
        }
    
        private void FixupProductReview(ProductReview previousValue)
        {
            if (previousValue != null && ReferenceEquals(previousValue.CustomerContent, this))
            {
                previousValue.CustomerContent = null;
            }
    
            if (ProductReview != null)
            {
                ProductReview.CustomerContent = this;
            }
        }
    
        private void FixupProductReviewHelpfulness(ProductReviewHelpfulness previousValue)
        {
            if (previousValue != null && ReferenceEquals(previousValue.CustomerContent, this))
            {
                previousValue.CustomerContent = null;
            }
    
            if (ProductReviewHelpfulness != null)
            {
                ProductReviewHelpfulness.CustomerContent = this;
            }
        }
    
        /// <summary>
        /// Many-to-one like Customer, but there is no key property for the answer, so only the
        /// CustomerContents collections are updated.
        /// </summary>
        private void FixupPollAnswer(PollAnswer previousValue)
        {
            if (previousValue != null && previousValue.CustomerContents.Contains(this))
            {
                previousValue.CustomerContents.Remove(this);
            }
    
            if (PollAnswer != null)
            {
                if (!PollAnswer.CustomerContents.Contains(this))
                {
                    PollAnswer.CustomerContents.Add(this);
                }
            }
        }
    }
}
