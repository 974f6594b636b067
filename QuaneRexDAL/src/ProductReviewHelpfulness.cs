/*
 * Links a helpfulness vote to a CustomerContent record that shares its Id and to the ProductReview
 * it belongs to, keeping keys and references in step. Assigning CustomerContent sets that record's
 * ProductReviewHelpfulness back to this object and copies its Id into Id. Assigning ProductReview
 * moves this object between reviews' ProductReviewHelpfulnesses collections and copies the
 * review's Id into ProductReviewId. Changing Id or ProductReviewId to a value the loaded reference
 * does not have drops that reference.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class ProductReviewHelpfulness
    {
        #region Fields

        private int _id;
        private int _productReviewId;        
        private CustomerContent _customerContent;
        private ProductReview _productReview;

        #endregion
        #region Properties
        public virtual int Id
        {
            get { return _id; }
            set
            {
                if (_id != value)
                {
                    // Id doubles as the key of CustomerContent, so setting it to 7 while
                    // CustomerContent.Id is 5 detaches CustomerContent before storing 7.
                    if (CustomerContent != null && CustomerContent.Id != value)
                    {
                        CustomerContent = null;
                    }
                    _id = value;
                }
            }
        }
        public virtual int ProductReviewId
        {
            get { return _productReviewId; }
            set
            {
                if (_productReviewId != value)
                {
                    if (ProductReview != null && ProductReview.Id != value)
                    {
                        ProductReview = null;
                    }
                    _productReviewId = value;
                }
            }
        }
        public virtual bool WasHelpful { get; set; }

        #endregion
        #region Navigation Properties
        public virtual CustomerContent CustomerContent
        {
            get
            {
                return _customerContent;
            }
            set
            {
                // Skipping identical assignments keeps the mutual updates between this object and
                // CustomerContent from repeating.
                if (!ReferenceEquals(_customerContent, value))
                {
                    var previousValue = _customerContent;
                    _customerContent = value;
                    FixupCustomerContent(previousValue);
                }
            }
        }
        public virtual ProductReview ProductReview
        {
            get
            {
                return _productReview;
            }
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


        #region Association Fixup

        private void FixupCustomerContent(CustomerContent previousValue)
        {            
            // The old record is cleared only while it still points to this object, so one already
            // relinked elsewhere is left alone.
            if (previousValue != null && ReferenceEquals(previousValue.ProductReviewHelpfulness, this))
            {
                previousValue.ProductReviewHelpfulness = null;
            }

            if (CustomerContent != null)
            {
                // The one-to-one side is a single reference, not a collection, so it is assigned
                // directly rather than checked with Contains.
                CustomerContent.ProductReviewHelpfulness = this;
                if (Id != CustomerContent.Id)
                {
                    Id = CustomerContent.Id;
                }
            }
        }

        private void FixupProductReview(ProductReview previousValue)
        {
            if (previousValue != null && previousValue.ProductReviewHelpfulnesses.Contains(this))
            {
                previousValue.ProductReviewHelpfulnesses.Remove(this);
            }

            if (ProductReview != null)
            {
                // Contains guards against adding this object twice when the review's own
                // collection fixup has already inserted it.
                if (!ProductReview.ProductReviewHelpfulnesses.Contains(this))
                {
                    ProductReview.ProductReviewHelpfulnesses.Add(this);
                }
                if (ProductReviewId != ProductReview.Id)
                {
                    ProductReviewId = ProductReview.Id;
                }
            }
        }

        #endregion
        #endregion
    }
}
