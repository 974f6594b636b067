/*
 * Holds a category's settings and keeps its two relationship collections consistent with the
 * objects they contain. Each collection is created on first read and wired to a fixup handler that
 * reacts to its CollectionChanged notifications. Mapping rows get their Category pointer set or
 * cleared, while discounts get this category added to or removed from their own Categories
 * collection. Replacing a collection moves the handler from the old FixupCollection to the new
 * one, so only the collection currently held raises fixups.
 */
using System;
using System.Collections;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class Category
    {
        /// <summary>
        /// The getters never return null: a null field, including one assigned null, is replaced by
        /// a fresh FixupCollection with its handler attached on the next read.
        /// </summary>
        private ICollection<Product_Category_Mapping> _product_Category_Mapping;
        private ICollection<Discount> _discounts;
    
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual string ParentCategoryName { get; set; }
        public virtual string Description { get; set; }
        public virtual int CategoryTemplateId { get; set; }
        public virtual string MetaKeywords { get; set; }
        public virtual string MetaDescription { get; set; }
        public virtual string MetaTitle { get; set; }
        public virtual int ParentCategoryId { get; set; }
        public virtual int PictureId { get; set; }
        public virtual int PageSize { get; set; }
        public virtual bool AllowCustomersToSelectPageSize { get; set; }
        public virtual string PageSizeOptions { get; set; }
        public virtual string PriceRanges { get; set; }
        public virtual bool ShowOnHomePage { get; set; }
        /// <summary>
        /// Stored as set; adding or removing discounts through the Discounts fixup does not change
        /// this flag.
        /// </summary>
        public virtual bool HasDiscountsApplied { get; set; }
        public virtual bool SubjectToAcl { get; set; }
        public virtual bool Published { get; set; }
        public virtual bool Deleted { get; set; }
        public virtual bool LimitedToStores { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual System.DateTime CreatedOnUtc { get; set; }
        public virtual System.DateTime UpdatedOnUtc { get; set; }
    
        public virtual ICollection<Product_Category_Mapping> Product_Category_Mapping
        {
            get
            {
                if (_product_Category_Mapping == null)
                {
                    var newCollection = new FixupCollection<Product_Category_Mapping>();
                    newCollection.CollectionChanged += FixupProduct_Category_Mapping;
                    _product_Category_Mapping = newCollection;
                }
                return _product_Category_Mapping;
            }
            set
            {
                // Reassigning the same instance is skipped, so the handler is never attached
                // twice. Items already inside the old or new collection are not fixed up by the
                // swap; only later adds and removes are. A value that is not a FixupCollection is
                // stored with no handler, so changes to it leave the items untouched.
                if (!ReferenceEquals(_product_Category_Mapping, value))
                {
                    var previousValue = _product_Category_Mapping as FixupCollection<QuaneRex.DAL.Product_Category_Mapping>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupProduct_Category_Mapping;
                    }
                    _product_Category_Mapping = value;
                    var newValue = value as FixupCollection<QuaneRex.DAL.Product_Category_Mapping>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProduct_Category_Mapping;
                    }
                }
            }
        }
        public virtual ICollection<Discount> Discounts
        {
            get
            {
                if (_discounts == null)
                {
                    var newCollection = new FixupCollection<Discount>();
                    newCollection.CollectionChanged += FixupDiscounts;
                    _discounts = newCollection;
                }
                return _discounts;
            }
            set
            {
                if (!ReferenceEquals(_discounts, value))
                {
                    var previousValue = _discounts as FixupCollection<Discount>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupDiscounts;
                    }
                    _discounts = value;
                    var newValue = value as FixupCollection<Discount>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupDiscounts;
                    }
                }
            }
        }
    
        /// <summary>
        /// Runs for each change notification on Product_Category_Mapping. Added mappings are
        /// pointed at this category. Removed ones are cleared only while they still point here, so
        /// a mapping already reassigned to another category keeps that assignment. A notification
        /// carrying neither NewItems nor OldItems, such as a Reset, changes nothing.
        /// </summary>
        private void FixupProduct_Category_Mapping(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (Product_Category_Mapping item in e.NewItems)
                {
                    item.Category = this;
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (Product_Category_Mapping item in e.OldItems)
                {
                    if (ReferenceEquals(item.Category, this))
                    {
                        item.Category = null;
                    }
                }
            }
        }
    
        /// <summary>
        /// Keeps the many-to-many link symmetric: an added discount gets this category in its
        /// Categories, and a removed one loses it. The Contains checks skip the call when that side
        /// already matches, so the pair is added or removed at most once even if notifications
        /// repeat.
        /// </summary>
        private void FixupDiscounts(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (Discount item in e.NewItems)
                {
                    if (!item.Categories.Contains(this))
                    {
                        item.Categories.Add(this);
                    }
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (Discount item in e.OldItems)
                {
                    if (item.Categories.Contains(this))
                    {
                        item.Categories.Remove(this);
                    }
                }
            }
        }
    }
}
