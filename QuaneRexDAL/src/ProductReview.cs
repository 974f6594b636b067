/*
 * Holds a product review's title, text, rating and helpful yes/no totals, and keeps three
 * associations consistent from this side. It shares its key with a CustomerContent, so Id must
 * match and the content's ProductReview points back. It belongs to a Product through ProductId and
 * the product's ProductReviews collection. It also owns a lazily created
 * ProductReviewHelpfulnesses collection whose changes set or clear each item's ProductReview.
 * Navigation setters call fixup methods that update the old and new partner before copying keys,
 * and key setters drop any object link whose Id no longer matches.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public class ProductReview
    {
        private int _id;
        private int _productId;

        #region Primitive Properties
    
        public virtual int Id
        {
            get { return _id; }
            set
            {
                if (_id != value)
                {
                    // Id is both this review's key and the link to CustomerContent, so a value
                    // that differs from the content's Id detaches that content rather than leaving
                    // the two disagreeing.
                    if (CustomerContent != null && CustomerContent.Id != value)
                    {
                        CustomerContent = null;
                    }
                    _id = value;
                }
            }
        }
    
        public virtual int ProductId
        {
            get { return _productId; }
            set
            {
                if (_productId != value)
                {
                    // For example, a review linked to product 3 that gets ProductId = 8 has
                    // Product set to null, which removes it from product 3's ProductReviews. The
                    // key then becomes 8 with no object attached.
                    if (Product != null && Product.Id != value)
                    {
                        Product = null;
                    }
                    _productId = value;
                }
            }
        }
    
        public virtual string Title
        {
            get;
            set;
        }
    
        public virtual string ReviewText
        {
            get;
            set;
        }
    
        public virtual int Rating
        {
            get;
            set;
        }
    
        public virtual int HelpfulYesTotal
        {
            get;
            set;
        }
    
        public virtual int HelpfulNoTotal
        {
            get;
            set;
        }

        #endregion

        #region Navigation Properties

        private CustomerContent _customerContent;

        public virtual CustomerContent CustomerContent
        {
            get { return _customerContent; }
            set
            {
                // Reassigning the same object does nothing, which ends any round trip if the
                // partner sets this property back during its fixup.
                if (!ReferenceEquals(_customerContent, value))
                {
                    var previousValue = _customerContent;
                    _customerContent = value;
                    FixupCustomerContent(previousValue);
                }
            }
        }

        private Product _product;

        public virtual Product Product
        {
            get { return _product; }
            set
            {
                if (!ReferenceEquals(_product, value))
                {
                    var previousValue = _product;
                    _product = value;
                    FixupProduct(previousValue);
                }
            }
        }

        public virtual ICollection<ProductReviewHelpfulness> ProductReviewHelpfulnesses
        {
            get
            {
                // Built on first read with the handler attached, so changes this collection
                // reports through CollectionChanged set or clear each item's ProductReview.
                if (_productReviewHelpfulnesses == null)
                {
                    var newCollection = new FixupCollection<ProductReviewHelpfulness>();
                    newCollection.CollectionChanged += FixupProductReviewHelpfulnesses;
                    _productReviewHelpfulnesses = newCollection;
                }
                return _productReviewHelpfulnesses;
            }
            set
            {
                if (!ReferenceEquals(_productReviewHelpfulnesses, value))
                {
                    var previousValue = _productReviewHelpfulnesses as FixupCollection<ProductReviewHelpfulness>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupProductReviewHelpfulnesses;
                    }
                    _productReviewHelpfulnesses = value;
                    var newValue = value as FixupCollection<ProductReviewHelpfulness>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProductReviewHelpfulnesses;
                    }
                }
            }
        }
        private ICollection<ProductReviewHelpfulness> _productReviewHelpfulnesses;

        #endregion

        #region Association Fixup
    
        private void FixupCustomerContent(CustomerContent previousValue)
        {
            // The old content is detached only if it still points at this review, so content
            // already given to another review keeps that link.
            if (previousValue != null && ReferenceEquals(previousValue.ProductReview, this))
            {
                previousValue.ProductReview = null;
            }
    
            if (CustomerContent != null)
            {
                CustomerContent.ProductReview = this;
                // The navigation field is already set, so the Id setter sees CustomerContent.Id
                // equal to the new value and keeps the link. For example, Id 0 with content 14
                // becomes 14.
                if (Id != CustomerContent.Id)
                {
                    Id = CustomerContent.Id;
                }
            }
        }
    
        private void FixupProduct(Product previousValue)
        {
            if (previousValue != null && previousValue.ProductReviews.Contains(this))
            {
                previousValue.ProductReviews.Remove(this);
            }
    
            if (Product != null)
            {
                if (!Product.ProductReviews.Contains(this))
                {
                    Product.ProductReviews.Add(this);
                }
    
                if (ProductId != Product.Id)
                {
                    ProductId = Product.Id;
                }
            }
        }
    
        private void FixupProductReviewHelpfulnesses(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (ProductReviewHelpfulness item in e.NewItems)
                {
                    item.ProductReview = this;
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (ProductReviewHelpfulness item in e.OldItems)
                {
                    // Only helpfulness entries still pointing at this review are cleared, so one
                    // moved to another review keeps its new parent.
                    if (ReferenceEquals(item.ProductReview, this))
                    {
                        item.ProductReview = null;
                    }
                }
            }
        }

        #endregion
    }
}
