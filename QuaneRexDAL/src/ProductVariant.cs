/*
 * Variant of a product (price, SKU, stock, shipping, download and gift-card settings), with its
 * tier prices, discounts, attribute mappings and attribute combinations.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class ProductVariant
    {
        /// <summary>
        /// Every member is virtual so a proxy type derived at run time can override it; the scalars
        /// carry no logic of their own.
        /// </summary>
        public virtual int Id { get; set; }
        /// <summary>
        /// ProductId and the Product navigation property at the end describe the same parent;
        /// nothing in this class keeps the two in step.
        /// </summary>
        public virtual int ProductId { get; set; }
        public virtual string Name { get; set; }
        public virtual string Sku { get; set; }
        public virtual string Description { get; set; }
        public virtual string AdminComment { get; set; }
        public virtual string ManufacturerPartNumber { get; set; }
        public virtual string Gtin { get; set; }
        public virtual bool IsGiftCard { get; set; }
        public virtual int GiftCardTypeId { get; set; }
        public virtual bool IsDownload { get; set; }
        /// <summary>
        /// DownloadId and SampleDownloadId are plain ints, not nullable, so each always holds some
        /// number, 0 on a new instance.
        /// </summary>
        public virtual int DownloadId { get; set; }
        public virtual bool UnlimitedDownloads { get; set; }
        public virtual int MaxNumberOfDownloads { get; set; }
        /// <summary>
        /// Nullable, unlike the other download settings, so null is a state distinct from any
        /// number of days.
        /// </summary>
        public virtual Nullable<int> DownloadExpirationDays { get; set; }
        public virtual int DownloadActivationTypeId { get; set; }
        public virtual bool HasSampleDownload { get; set; }
        public virtual int SampleDownloadId { get; set; }
        public virtual bool HasUserAgreement { get; set; }
        public virtual string UserAgreementText { get; set; }
        public virtual bool IsRecurring { get; set; }
        /// <summary>
        /// The class does not tie the recurring cycle numbers to IsRecurring; each is set on its
        /// own.
        /// </summary>
        public virtual int RecurringCycleLength { get; set; }
        public virtual int RecurringCyclePeriodId { get; set; }
        public virtual int RecurringTotalCycles { get; set; }
        public virtual bool IsShipEnabled { get; set; }
        public virtual bool IsFreeShipping { get; set; }
        public virtual decimal AdditionalShippingCharge { get; set; }
        public virtual bool IsTaxExempt { get; set; }
        public virtual int TaxCategoryId { get; set; }
        public virtual int ManageInventoryMethodId { get; set; }
        public virtual int StockQuantity { get; set; }
        public virtual bool DisplayStockAvailability { get; set; }
        public virtual bool DisplayStockQuantity { get; set; }
        public virtual int MinStockQuantity { get; set; }
        public virtual int LowStockActivityId { get; set; }
        public virtual int NotifyAdminForQuantityBelow { get; set; }
        public virtual int BackorderModeId { get; set; }
        /// <summary>
        /// The minimum, maximum and AllowedQuantities are stored as given; this class enforces no
        /// order between the minimum and the maximum.
        /// </summary>
        public virtual int OrderMinimumQuantity { get; set; }
        public virtual int OrderMaximumQuantity { get; set; }
        public virtual string AllowedQuantities { get; set; }
        public virtual bool DisableBuyButton { get; set; }
        public virtual bool AvailableForPreOrder { get; set; }
        public virtual bool CallForPrice { get; set; }
        /// <summary>
        /// All money amounts are decimals, keeping exact base-10 values.
        /// </summary>
        public virtual decimal Price { get; set; }
        public virtual decimal OldPrice { get; set; }
        public virtual decimal ProductCost { get; set; }
        public virtual bool CustomerEntersPrice { get; set; }
        public virtual decimal MinimumCustomerEnteredPrice { get; set; }
        public virtual decimal MaximumCustomerEnteredPrice { get; set; }
        /// <summary>
        /// HasTierPrices and HasDiscountsApplied are stored flags; this class does not derive them
        /// from TierPrices or Discounts, so flag and collection are set separately.
        /// </summary>
        public virtual bool HasTierPrices { get; set; }
        public virtual bool HasDiscountsApplied { get; set; }
        public virtual bool DisableWishlistButton { get; set; }
        public virtual decimal Weight { get; set; }
        public virtual decimal Length { get; set; }
        public virtual decimal Width { get; set; }
        public virtual decimal Height { get; set; }
        public virtual int PictureId { get; set; }
        /// <summary>
        /// Both ends of the availability window are nullable, so either can be null independently
        /// of the other.
        /// </summary>
        public virtual Nullable<DateTime> AvailableStartDateTimeUtc { get; set; }
        public virtual Nullable<DateTime> AvailableEndDateTimeUtc { get; set; }
        public virtual bool Published { get; set; }
        public virtual bool Deleted { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual DateTime CreatedOnUtc { get; set; }
        public virtual DateTime UpdatedOnUtc { get; set; }
        /// <summary>
        /// Navigation to the parent product; see ProductId above.
        /// </summary>
        public virtual Product Product { get; set; }
        public virtual ICollection<Discount> Discounts
        {
            // Each collection getter creates an empty FixupCollection on the first read and keeps
            // it, so a new variant never returns null; assigning null makes the next read create a
            // new one.
            get { return _discounts ?? (_discounts = new FixupCollection<Discount>()); }
            set { _discounts = value; }
        }
        private ICollection<Discount> _discounts;
        public virtual ICollection<TierPrice> TierPrices
        {
            get { return _tierPrices ?? (_tierPrices = new FixupCollection<TierPrice>()); }
            set { _tierPrices = value; }
        }
        private ICollection<TierPrice> _tierPrices;
        /// <summary>
        /// These combinations are ProductVariantAttributeCombination objects, a different type from
        /// the ProductAttributeCombination stock rows.
        /// </summary>
        public virtual ICollection<ProductVariantAttributeCombination> ProductVariantAttributeCombinations
        {
            get { return _productVariantAttributeCombinations ?? (_productVariantAttributeCombinations = new FixupCollection<ProductVariantAttributeCombination>()); }
            set { _productVariantAttributeCombinations = value; }
        }
        private ICollection<ProductVariantAttributeCombination> _productVariantAttributeCombinations;
        /// <summary>
        /// Per ProductVariantAttribute, attribute XML names each attribute by the Id of a row of
        /// this mapping type, written as the element's ID.
        /// </summary>
        public virtual ICollection<ProductVariant_ProductAttribute_Mapping> ProductVariant_ProductAttribute_Mapping
        {
            get { return _productVariant_ProductAttribute_Mapping ?? (_productVariant_ProductAttribute_Mapping = new FixupCollection<ProductVariant_ProductAttribute_Mapping>()); }
            set { _productVariant_ProductAttribute_Mapping = value; }
        }
        /// <summary>
        /// Null until first read or assigned.
        /// </summary>
        private ICollection<ProductVariant_ProductAttribute_Mapping> _productVariant_ProductAttribute_Mapping;
    }
}
