/*
 * Holds one discount's settings and keeps both ends of its relationships in step in memory. Each
 * collection getter creates a FixupCollection on first read and subscribes a handler to its
 * CollectionChanged event, and that handler updates the other side whenever items are added or
 * removed. For requirements and usage histories the other side is a single Discount reference on
 * each item, which is set or cleared. For categories and product variants it is the item's own
 * Discounts collection, which gets this discount added or removed. Replacing a collection through
 * a setter moves the subscription from the old FixupCollection to the new one.
 */
namespace QuaneRex.DAL
{
    
    using System;
    using System.Collections.Generic;
    
    public class Discount
    {
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual int DiscountTypeId { get; set; }
        public virtual bool UsePercentage { get; set; }
        public virtual decimal DiscountPercentage { get; set; }
        public virtual decimal DiscountAmount { get; set; }
        public virtual Nullable<System.DateTime> StartDateUtc { get; set; }
        public virtual Nullable<System.DateTime> EndDateUtc { get; set; }
        public virtual bool RequiresCouponCode { get; set; }
        public virtual string CouponCode { get; set; }
        public virtual int DiscountLimitationId { get; set; }
        public virtual int LimitationTimes { get; set; }
        public virtual ICollection<DiscountRequirement> DiscountRequirements
        {
            get
            {
                // Lazy creation means the getter never returns null: even after null is assigned
                // through the setter, the next read builds a fresh empty collection with the
                // handler attached.
                if (_discountRequirements == null)
                {
                    var newCollection = new FixupCollection<DiscountRequirement>();
                    newCollection.CollectionChanged += FixupDiscountRequirements;
                    _discountRequirements = newCollection;
                }
                return _discountRequirements;
            }
            set
            {
                // Assigning the instance already held does nothing, so the subscription is not
                // dropped and re-added for no reason.
                if (!ReferenceEquals(_discountRequirements, value))
                {
                    // The cast means only FixupCollection instances get the handler; if a plain
                    // ICollection is assigned, adding to it leaves each requirement's Discount
                    // untouched.
                    var previousValue = _discountRequirements as FixupCollection<DiscountRequirement>;
                    if (previousValue != null)
                    {
                        // The old collection is detached so later edits to it no longer rewrite
                        // the Discount of its items.
                        previousValue.CollectionChanged -= FixupDiscountRequirements;
                    }
                    _discountRequirements = value;
                    // Only changes made after this assignment raise events, so requirements
                    // already inside value when it is assigned are not linked back to this
                    // discount here.
                    var newValue = value as FixupCollection<DiscountRequirement>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupDiscountRequirements;
                    }
                }
            }
        }
        private ICollection<DiscountRequirement> _discountRequirements;
        /// <summary>
        /// Same lazy, null-free collection and handler-swapping setter as DiscountRequirements,
        /// wired to FixupDiscountUsageHistories.
        /// </summary>
        public virtual ICollection<DiscountUsageHistory> DiscountUsageHistories
        {
            get
            {
                if (_discountUsageHistories == null)
                {
                    var newCollection = new FixupCollection<DiscountUsageHistory>();
                    newCollection.CollectionChanged += FixupDiscountUsageHistories;
                    _discountUsageHistories = newCollection;
                }
                return _discountUsageHistories;
            }
            set
            {
                if (!ReferenceEquals(_discountUsageHistories, value))
                {
                    var previousValue = _discountUsageHistories as FixupCollection<DiscountUsageHistory>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupDiscountUsageHistories;
                    }
                    _discountUsageHistories = value;
                    var newValue = value as FixupCollection<DiscountUsageHistory>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupDiscountUsageHistories;
                    }
                }
            }
        }
        private ICollection<DiscountUsageHistory> _discountUsageHistories;
        /// <summary>
        /// Same pattern as the other collections, but its handler edits each category's Discounts
        /// collection instead of setting a single reference.
        /// </summary>
        public virtual ICollection<Category> Categories
        {
            get
            {
                if (_categories == null)
                {
                    var newCollection = new FixupCollection<Category>();
                    newCollection.CollectionChanged += FixupCategories;
                    _categories = newCollection;
                }
                return _categories;
            }
            set
            {
                if (!ReferenceEquals(_categories, value))
                {
                    var previousValue = _categories as FixupCollection<Category>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupCategories;
                    }
                    _categories = value;
                    var newValue = value as FixupCollection<Category>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupCategories;
                    }
                }
            }
        }
        private ICollection<Category> _categories;
        /// <summary>
        /// Same pattern as Categories, wired to FixupProductVariants.
        /// </summary>
        public virtual ICollection<ProductVariant> ProductVariants
        {
            get
            {
                if (_productVariants == null)
                {
                    var newCollection = new FixupCollection<ProductVariant>();
                    newCollection.CollectionChanged += FixupProductVariants;
                    _productVariants = newCollection;
                }
                return _productVariants;
            }
            set
            {
                if (!ReferenceEquals(_productVariants, value))
                {
                    var previousValue = _productVariants as FixupCollection<ProductVariant>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupProductVariants;
                    }
                    _productVariants = value;
                    var newValue = value as FixupCollection<ProductVariant>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProductVariants;
                    }
                }
            }
        }
        private ICollection<ProductVariant> _productVariants;
    
        /// <summary>
        /// Each added requirement is pointed at this discount. For a removed requirement, the
        /// reference is cleared only if it still points here, so one that has already been given
        /// another discount keeps that one.
        /// </summary>
        private void FixupDiscountRequirements(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (DiscountRequirement item in e.NewItems)
                {
                    item.Discount = this;
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (DiscountRequirement item in e.OldItems)
                {
                    if (ReferenceEquals(item.Discount, this))
                    {
                        item.Discount = null;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adding history h to d.DiscountUsageHistories raises the event, h.Discount = d runs, and
        /// h's own fixup finds h already in the collection and skips adding it again. When h's
        /// fixup starts the exchange instead, the nested h.Discount = d hits the reference guard
        /// and stops.
        /// </summary>
        private void FixupDiscountUsageHistories(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (DiscountUsageHistory item in e.NewItems)
                {
                    item.Discount = this;
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (DiscountUsageHistory item in e.OldItems)
                {
                    if (ReferenceEquals(item.Discount, this))
                    {
                        item.Discount = null;
                    }
                }
            }
        }
    
        /// <summary>
        /// Categories and discounts are many-to-many, so the mirror is each category's Discounts
        /// collection. The Contains checks stop this discount from being added twice or removed
        /// when it is absent, even if the same category is reported more than once.
        /// </summary>
        private void FixupCategories(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (Category item in e.NewItems)
                {
                    if (!item.Discounts.Contains(this))
                    {
                        item.Discounts.Add(this);
                    }
                }
            }
    
            // A removed category loses this discount from its Discounts collection.
            if (e.OldItems != null)
            {
                foreach (Category item in e.OldItems)
                {
                    if (item.Discounts.Contains(this))
                    {
                        item.Discounts.Remove(this);
                    }
                }
            }
        }
    
        /// <summary>
        /// Same two-way upkeep as FixupCategories, applied to each product variant's Discounts
        /// collection.
        /// </summary>
        private void FixupProductVariants(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (ProductVariant item in e.NewItems)
                {
                    if (!item.Discounts.Contains(this))
                    {
                        item.Discounts.Add(this);
                    }
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (ProductVariant item in e.OldItems)
                {
                    if (item.Discounts.Contains(this))
                    {
                        item.Discounts.Remove(this);
                    }
                }
            }
        }
    }
}
