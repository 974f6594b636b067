/*
 * Holds one store product as an entity: its columns as plain auto-properties, plus eight
 * navigation collections. Seven of these collections are built on demand as FixupCollection
 * instances, each with its own CollectionChanged handler. When an item enters one of those seven,
 * the handler points the item's Product at this product. When an item leaves, the handler clears
 * that reference only if it still points here. For ProductTags, the handler instead adds or
 * removes this product in the tag's Products list. Discounts is also built on demand but has no
 * handler, and every setter moves the handler subscription from the old collection to the new one.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class Product
    {        
        #region Fields

        /// <summary>
        /// Each collection is created lazily by its getter and hooked to the matching fixup handler
        /// below.
        /// </summary>
        private ICollection<Product_Category_Mapping> _product_Category_Mapping;
        /// <summary>
        /// Like the field above, each of these stays null until its property is first read or
        /// assigned, so code in this class that reads a field directly rather than through its
        /// property can see null.
        /// </summary>
        private ICollection<Product_Manufacturer_Mapping> _product_Manufacturer_Mapping;
        private ICollection<Product_Picture_Mapping> _product_Picture_Mapping;
        private ICollection<ProductReview> _productReviews;
        private ICollection<Product_SpecificationAttribute_Mapping> _product_SpecificationAttribute_Mapping;
        private ICollection<ProductVariant> _productVariants;
        private ICollection<ProductTag> _productTags;

        #endregion
        #region Properties
        /// <summary>
        /// Plain auto-properties with no checks: any value is accepted and nothing else is
        /// recomputed when one changes. Before assignment an int reads 0, a bool false and a string
        /// null. They are virtual, so a derived type may override them.
        /// </summary>
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual string ShortDescription { get; set; }
        public virtual string FullDescription { get; set; }
        public virtual string AdminComment { get; set; }
        public virtual int ProductTemplateId { get; set; }        
        public virtual bool ShowOnHomePage { get; set; }
        public virtual string MetaKeywords { get; set; }
        public virtual string MetaDescription { get; set; }
        public virtual string MetaTitle { get; set; }
        public virtual bool AllowCustomerReviews { get; set; }
        /// <summary>
        /// The two rating sums and two review counts are stored values only. Adding to or removing
        /// from ProductReviews does not change them in this class, so they keep whatever value was
        /// last assigned.
        /// </summary>
        public virtual int ApprovedRatingSum { get; set; }
        public virtual int NotApprovedRatingSum { get; set; }
        public virtual int ApprovedTotalReviews { get; set; }
        public virtual int NotApprovedTotalReviews { get; set; }
        public virtual bool SubjectToAcl { get; set; }
        public virtual bool Published { get; set; }
        public virtual bool Deleted { get; set; }
        /// <summary>
        /// CreatedOnUtc and UpdatedOnUtc are not nullable, so an unset value reads
        /// DateTime.MinValue. Nothing here checks that the assigned DateTime really has Kind set to
        /// Utc.
        /// </summary>
        public virtual System.DateTime CreatedOnUtc { get; set; }
        public virtual System.DateTime UpdatedOnUtc { get; set; }
        public virtual string Sku { get; set; }
        public virtual string ProductVariantName { get; set; }
        /// <summary>
        /// Sku, ProductVariantName, Price and ProductVariantId sit on Product itself beside the
        /// ProductVariants collection; nothing in this class keeps them in step with it.
        /// </summary>
        public virtual decimal Price { get; set; }
        public virtual int ProductVariantId { get; set; }
        /// <summary>
        /// The store's product columns that the services read and write beside the ones above
        /// (Sku and Price among them). Picture1 is no column: a thumbnail the screens fill in memory.
        /// </summary>
        public virtual int ProductTypeId { get; set; }
        public virtual int ParentGroupedProductId { get; set; }
        public virtual bool VisibleIndividually { get; set; }
        public virtual int VendorId { get; set; }
        public virtual bool LimitedToStores { get; set; }
        public virtual string ManufacturerPartNumber { get; set; }
        public virtual string Gtin { get; set; }
        public virtual bool IsGiftCard { get; set; }
        public virtual int GiftCardTypeId { get; set; }
        /// <summary>
        /// OverriddenGiftCardAmount can hold null, unlike the plain decimal amounts in this class,
        /// which read 0 when never set.
        /// </summary>
        public virtual Nullable<decimal> OverriddenGiftCardAmount { get; set; }
        public virtual bool RequireOtherProducts { get; set; }
        /// <summary>
        /// RequiredProductIds, like AllowedQuantities further down, is kept as a raw string; this
        /// class does no parsing or format check on it.
        /// </summary>
        public virtual string RequiredProductIds { get; set; }
        public virtual bool AutomaticallyAddRequiredProducts { get; set; }
        public virtual bool IsDownload { get; set; }
        public virtual int DownloadId { get; set; }
        public virtual bool UnlimitedDownloads { get; set; }
        public virtual int MaxNumberOfDownloads { get; set; }
        /// <summary>
        /// DownloadExpirationDays is nullable while MaxNumberOfDownloads is a plain int, so only
        /// the former can tell "not set" apart from 0.
        /// </summary>
        public virtual Nullable<int> DownloadExpirationDays { get; set; }
        public virtual int DownloadActivationTypeId { get; set; }
        public virtual bool HasSampleDownload { get; set; }
        public virtual int SampleDownloadId { get; set; }
        public virtual bool HasUserAgreement { get; set; }
        public virtual string UserAgreementText { get; set; }
        public virtual bool IsRecurring { get; set; }
        public virtual int RecurringCycleLength { get; set; }
        public virtual int RecurringCyclePeriodId { get; set; }
        public virtual int RecurringTotalCycles { get; set; }
        public virtual bool IsRental { get; set; }
        public virtual int RentalPriceLength { get; set; }
        public virtual int RentalPricePeriodId { get; set; }
        public virtual bool IsShipEnabled { get; set; }
        public virtual bool IsFreeShipping { get; set; }
        public virtual bool ShipSeparately { get; set; }
        public virtual decimal AdditionalShippingCharge { get; set; }
        public virtual int DeliveryDateId { get; set; }
        public virtual bool IsTaxExempt { get; set; }
        public virtual int TaxCategoryId { get; set; }
        public virtual bool IsTelecommunicationsOrBroadcastingOrElectronicServices { get; set; }
        public virtual int ManageInventoryMethodId { get; set; }
        public virtual bool UseMultipleWarehouses { get; set; }
        public virtual int WarehouseId { get; set; }
        public virtual int StockQuantity { get; set; }
        public virtual bool DisplayStockAvailability { get; set; }
        public virtual bool DisplayStockQuantity { get; set; }
        /// <summary>
        /// The stock and order limits are independent ints. Nothing here keeps OrderMinimumQuantity
        /// at or below OrderMaximumQuantity, or StockQuantity above MinStockQuantity, and negative
        /// values are accepted.
        /// </summary>
        public virtual int MinStockQuantity { get; set; }
        public virtual int LowStockActivityId { get; set; }
        public virtual int NotifyAdminForQuantityBelow { get; set; }
        public virtual int BackorderModeId { get; set; }
        public virtual bool AllowBackInStockSubscriptions { get; set; }
        public virtual int OrderMinimumQuantity { get; set; }
        public virtual int OrderMaximumQuantity { get; set; }
        public virtual string AllowedQuantities { get; set; }
        public virtual bool AllowAddingOnlyExistingAttributeCombinations { get; set; }
        public virtual bool DisableBuyButton { get; set; }
        public virtual bool DisableWishlistButton { get; set; }
        public virtual bool AvailableForPreOrder { get; set; }
        public virtual Nullable<System.DateTime> PreOrderAvailabilityStartDateTimeUtc { get; set; }
        public virtual bool CallForPrice { get; set; }
        public virtual decimal OldPrice { get; set; }
        public virtual decimal ProductCost { get; set; }
        /// <summary>
        /// SpecialPrice and its start and end times are each nullable and set separately. This
        /// class checks neither that the start comes before the end nor that a price exists when
        /// dates are set.
        /// </summary>
        public virtual Nullable<decimal> SpecialPrice { get; set; }
        public virtual Nullable<System.DateTime> SpecialPriceStartDateTimeUtc { get; set; }
        public virtual Nullable<System.DateTime> SpecialPriceEndDateTimeUtc { get; set; }
        public virtual bool CustomerEntersPrice { get; set; }
        public virtual decimal MinimumCustomerEnteredPrice { get; set; }
        public virtual decimal MaximumCustomerEnteredPrice { get; set; }
        public virtual bool BasepriceEnabled { get; set; }
        public virtual decimal BasepriceAmount { get; set; }
        public virtual int BasepriceUnitId { get; set; }
        public virtual decimal BasepriceBaseAmount { get; set; }
        public virtual int BasepriceBaseUnitId { get; set; }
        public virtual bool MarkAsNew { get; set; }
        /// <summary>
        /// The MarkAsNew window, like the Available window further down, is a pair of independent
        /// nullable times with no ordering check here.
        /// </summary>
        public virtual Nullable<System.DateTime> MarkAsNewStartDateTimeUtc { get; set; }
        public virtual Nullable<System.DateTime> MarkAsNewEndDateTimeUtc { get; set; }
        public virtual bool HasTierPrices { get; set; }
        public virtual bool HasDiscountsApplied { get; set; }
        public virtual decimal Weight { get; set; }
        public virtual decimal Length { get; set; }
        public virtual decimal Width { get; set; }
        public virtual decimal Height { get; set; }
        public virtual Nullable<System.DateTime> AvailableStartDateTimeUtc { get; set; }
        public virtual Nullable<System.DateTime> AvailableEndDateTimeUtc { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual byte[] Picture1 { get; set; }
    
        #endregion
        #region Navigation Properties
        /// <summary>
        /// The getter never returns null; an empty FixupCollection is created on first read so that
        /// adds are fixed up at once.
        /// </summary>
        public virtual ICollection<Product_Category_Mapping> Product_Category_Mapping
        {
            // The getter and setter work as a pair. The getter guarantees a subscribed collection
            // when the field is empty, and the setter keeps the subscription on whichever
            // FixupCollection is current.
            get
            {
                if (_product_Category_Mapping == null)
                {
                    var newCollection = new FixupCollection<Product_Category_Mapping>();
                    // The handler is attached before the field is stored, so no caller can get
                    // this freshly built collection without fixup in place.
                    newCollection.CollectionChanged += FixupProduct_Category_Mapping;
                    _product_Category_Mapping = newCollection;
                }
                // Later reads return the stored instance, which may be whatever the setter
                // assigned, including a plain list that raises no events.
                return _product_Category_Mapping;
            }
            set
            {
                // Assigning the same collection does nothing; otherwise the handler moves from the
                // old collection to the new one.
                if (!ReferenceEquals(_product_Category_Mapping, value))
                {
                    // The old collection is unsubscribed only if it is a FixupCollection; a plain
                    // ICollection never had the handler attached, so there is nothing to remove.
                    var previousValue = _product_Category_Mapping as FixupCollection<Product_Category_Mapping>;
                    if (previousValue != null)
                    {
                        // From here on, changes to the old collection no longer touch any item's
                        // Product. Items still in it keep the Product they had, because the setter
                        // does not clear their back references.
                        previousValue.CollectionChanged -= FixupProduct_Category_Mapping;
                    }
                    // Example: assigning null unhooks the old collection and stores null; the next
                    // get then builds and subscribes a fresh empty FixupCollection.
                    _product_Category_Mapping = value;
                    // A collection that is not a FixupCollection raises no events, so adding to it
                    // leaves the mappings' Product reference unset.
                    var newValue = value as FixupCollection<Product_Category_Mapping>;
                    if (newValue != null)
                    {
                        // Only changes made after this subscription pass through the handler.
                        // Items already inside the assigned collection are never handled, so their
                        // Product is left as it was.
                        newValue.CollectionChanged += FixupProduct_Category_Mapping;
                    }
                }
            }
        }
        /// <summary>
        /// Same lazy creation and handler swap as Product_Category_Mapping.
        /// </summary>
        public virtual ICollection<Product_Manufacturer_Mapping> Product_Manufacturer_Mapping
        {
            get
            {
                if (_product_Manufacturer_Mapping == null)
                {
                    var newCollection = new FixupCollection<Product_Manufacturer_Mapping>();
                    newCollection.CollectionChanged += FixupProduct_Manufacturer_Mapping;
                    _product_Manufacturer_Mapping = newCollection;
                }
                return _product_Manufacturer_Mapping;
            }
            set
            {
                if (!ReferenceEquals(_product_Manufacturer_Mapping, value))
                {
                    var previousValue = _product_Manufacturer_Mapping as FixupCollection<Product_Manufacturer_Mapping>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupProduct_Manufacturer_Mapping;
                    }
                    _product_Manufacturer_Mapping = value;
                    // As with category mappings, items already in an assigned collection keep
                    // their current Product; only later adds and removes reach
                    // FixupProduct_Manufacturer_Mapping.
                    var newValue = value as FixupCollection<Product_Manufacturer_Mapping>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProduct_Manufacturer_Mapping;
                    }
                }
            }
        }
        /// <summary>
        /// Same lazy creation and handler swap as Product_Category_Mapping.
        /// </summary>
        public virtual ICollection<Product_Picture_Mapping> Product_Picture_Mapping
        {
            get
            {
                if (_product_Picture_Mapping == null)
                {
                    var newCollection = new FixupCollection<Product_Picture_Mapping>();
                    newCollection.CollectionChanged += FixupProduct_Picture_Mapping;
                    _product_Picture_Mapping = newCollection;
                }
                return _product_Picture_Mapping;
            }
            set
            {
                if (!ReferenceEquals(_product_Picture_Mapping, value))
                {
                    var previousValue = _product_Picture_Mapping as FixupCollection<Product_Picture_Mapping>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupProduct_Picture_Mapping;
                    }
                    _product_Picture_Mapping = value;
                    // Assigning a FixupCollection that is also stored on another product
                    // subscribes this product's handler too. Both handlers then run on each
                    // change, in subscription order, and the last to run decides the item's
                    // Product.
                    var newValue = value as FixupCollection<Product_Picture_Mapping>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProduct_Picture_Mapping;
                    }
                }
            }
        }
        /// <summary>
        /// Same lazy creation and handler swap; reviews added here get Product set to this product.
        /// </summary>
        public virtual ICollection<ProductReview> ProductReviews
        {
            get
            {
                if (_productReviews == null)
                {
                    var newCollection = new FixupCollection<ProductReview>();
                    newCollection.CollectionChanged += FixupProductReviews;
                    _productReviews = newCollection;
                }
                return _productReviews;
            }
            set
            {
                if (!ReferenceEquals(_productReviews, value))
                {
                    var previousValue = _productReviews as FixupCollection<ProductReview>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupProductReviews;
                    }
                    _productReviews = value;
                    // Reviews already in an assigned collection are not repointed; only reviews
                    // added afterwards get this product as Product.
                    var newValue = value as FixupCollection<ProductReview>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProductReviews;
                    }
                }
            }
        }
        /// <summary>
        /// Same lazy creation and handler swap as the other mapping collections.
        /// </summary>
        public virtual ICollection<Product_SpecificationAttribute_Mapping> Product_SpecificationAttribute_Mapping
        {
            get
            {
                if (_product_SpecificationAttribute_Mapping == null)
                {
                    var newCollection = new FixupCollection<Product_SpecificationAttribute_Mapping>();
                    newCollection.CollectionChanged += FixupProduct_SpecificationAttribute_Mapping;
                    _product_SpecificationAttribute_Mapping = newCollection;
                }
                return _product_SpecificationAttribute_Mapping;
            }
            set
            {
                if (!ReferenceEquals(_product_SpecificationAttribute_Mapping, value))
                {
                    var previousValue = _product_SpecificationAttribute_Mapping as FixupCollection<Product_SpecificationAttribute_Mapping>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupProduct_SpecificationAttribute_Mapping;
                    }
                    _product_SpecificationAttribute_Mapping = value;
                    // Same handler swap as the other mapping collections; a plain list assigned
                    // here leaves later additions without a Product.
                    var newValue = value as FixupCollection<Product_SpecificationAttribute_Mapping>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProduct_SpecificationAttribute_Mapping;
                    }
                }
            }
        }
        /// <summary>
        /// Same lazy creation and handler swap; variants added here get Product set to this
        /// product.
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
                    // Variants already in an assigned collection keep their Product; only later
                    // additions are pointed at this product.
                    var newValue = value as FixupCollection<ProductVariant>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProductVariants;
                    }
                }
            }
        }
        /// <summary>
        /// Many-to-many link: unlike the other lists, fixup here edits the tag's Products list
        /// rather than a single back reference.
        /// </summary>
        public virtual ICollection<Discount> Discounts
        {
            // Unlike the other navigations, the lazily built collection gets no CollectionChanged
            // handler, and the setter just stores the value. Adding a Discount here therefore
            // changes nothing on the discount side.
            get { return _discounts ?? (_discounts = new FixupCollection<Discount>()); }
            set { _discounts = value; }
        }
        /// <summary>
        /// Backing field for Discounts. It stays null until Discounts is read or assigned, and it
        /// is never subscribed to any handler.
        /// </summary>
        private ICollection<Discount> _discounts;
        /// <summary>
        /// This is the tag link. It uses the same lazy creation and handler swap as the one-to-many
        /// collections, with FixupProductTags as the handler.
        /// </summary>
        public virtual ICollection<ProductTag> ProductTags
        {
            get
            {
                if (_productTags == null)
                {
                    var newCollection = new FixupCollection<ProductTag>();
                    newCollection.CollectionChanged += FixupProductTags;
                    _productTags = newCollection;
                }
                return _productTags;
            }
            set
            {
                if (!ReferenceEquals(_productTags, value))
                {
                    var previousValue = _productTags as FixupCollection<ProductTag>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupProductTags;
                    }
                    _productTags = value;
                    var newValue = value as FixupCollection<ProductTag>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProductTags;
                    }
                }
            }
        }


        #region Association Fixup

        /// <summary>
        /// Setting item.Product runs the mapping's own fixup, which sees this mapping already in
        /// the list and does not add it again.
        /// </summary>
        private void FixupProduct_Category_Mapping(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            // NewItems is a non-generic IList, so the foreach casts each entry to
            // Product_Category_Mapping, and an entry of another type throws InvalidCastException.
            // A null NewItems, as in an event with no added items, skips this loop.
            if (e.NewItems != null)
            {
                foreach (Product_Category_Mapping item in e.NewItems)
                {
                    // Product is assigned for every added mapping, even one already pointing at
                    // another product; that earlier reference is overwritten with this product.
                    item.Product = this;
                }
            }

            // Removals are handled after additions. Example: a replace that puts the same mapping
            // in both NewItems and OldItems first sets its Product to this product, then finds it
            // pointing here and sets it to null.
            if (e.OldItems != null)
            {
                foreach (Product_Category_Mapping item in e.OldItems)
                {
                    // A mapping already moved to another product keeps that product; only back
                    // references that still point here are cleared.
                    if (ReferenceEquals(item.Product, this))
                    {
                        item.Product = null;
                    }
                }
            }
        }

        /// <summary>
        /// Same rule as FixupProduct_Category_Mapping, for manufacturer mappings.
        /// </summary>
        private void FixupProduct_Manufacturer_Mapping(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            // Same event handling as the category handler: added entries are cast and linked, and
            // removed ones are unlinked only while they still point here.
            if (e.NewItems != null)
            {
                foreach (Product_Manufacturer_Mapping item in e.NewItems)
                {
                    item.Product = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (Product_Manufacturer_Mapping item in e.OldItems)
                {
                    // Example: if a manufacturer mapping has already been given Product B by the
                    // time product A's list reports it removed, this check fails for A and the
                    // mapping stays with B.
                    if (ReferenceEquals(item.Product, this))
                    {
                        item.Product = null;
                    }
                }
            }
        }

        /// <summary>
        /// Same rule as FixupProduct_Category_Mapping, for picture mappings.
        /// </summary>
        private void FixupProduct_Picture_Mapping(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (Product_Picture_Mapping item in e.NewItems)
                {
                    // Each added picture mapping gets this product as Product, whichever product
                    // it named before.
                    item.Product = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (Product_Picture_Mapping item in e.OldItems)
                {
                    if (ReferenceEquals(item.Product, this))
                    {
                        item.Product = null;
                    }
                }
            }
        }

        /// <summary>
        /// Reviews added here point back at this product; removed ones are cleared only if they
        /// still point here.
        /// </summary>
        private void FixupProductReviews(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (ProductReview item in e.NewItems)
                {
                    // Each added review is pointed at this product, replacing any earlier Product
                    // it held.
                    item.Product = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (ProductReview item in e.OldItems)
                {
                    // A review that still points here is cleared to null; one already reassigned
                    // elsewhere is left untouched.
                    if (ReferenceEquals(item.Product, this))
                    {
                        item.Product = null;
                    }
                }
            }
        }

        /// <summary>
        /// Same rule as FixupProduct_Category_Mapping, for specification attribute mappings.
        /// </summary>
        private void FixupProduct_SpecificationAttribute_Mapping(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (Product_SpecificationAttribute_Mapping item in e.NewItems)
                {
                    item.Product = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (Product_SpecificationAttribute_Mapping item in e.OldItems)
                {
                    if (ReferenceEquals(item.Product, this))
                    {
                        item.Product = null;
                    }
                }
            }
        }

        /// <summary>
        /// Same rule as FixupProduct_Category_Mapping, for variants.
        /// </summary>
        private void FixupProductVariants(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (ProductVariant item in e.NewItems)
                {
                    // Linking a variant here sets only the variant's Product. It does not update
                    // the Sku, Price, ProductVariantName or ProductVariantId values stored on this
                    // product.
                    item.Product = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (ProductVariant item in e.OldItems)
                {
                    if (ReferenceEquals(item.Product, this))
                    {
                        item.Product = null;
                    }
                }
            }
        }

        /// <summary>
        /// The Contains checks keep the two lists from adding or removing the same product over and
        /// over when the tag's own handler updates ProductTags in turn.
        /// </summary>
        private void FixupProductTags(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            // For ProductTags there is no single back reference. Each added tag gets this product
            // in its Products list instead, and each removed tag loses it.
            if (e.NewItems != null)
            {
                foreach (ProductTag item in e.NewItems)
                {
                    // Example: adding tag T to p.ProductTags raises this event. If T.Products does
                    // not yet hold p, p is added once, and any later event for T finds p already
                    // there and adds nothing.
                    if (!item.Products.Contains(this))
                    {
                        item.Products.Add(this);
                    }
                }
            }

            // A null OldItems means the event removed nothing, so this part is skipped.
            if (e.OldItems != null)
            {
                foreach (ProductTag item in e.OldItems)
                {
                    // The Contains check means removing a tag whose Products list no longer holds
                    // this product changes nothing further.
                    if (item.Products.Contains(this))
                    {
                        item.Products.Remove(this);
                    }
                }
            }
        }

        #endregion
        #endregion
    }
}
