/*
 * The export row of the product spreadsheet, and the count the export screen shows. The public
 * properties, in this order, are the sheet's columns (the screen turns them into a DataTable by
 * reflection); yes/no flags are held as the texts ConvertBoolToString gives.
 */
using System;
using System.Linq;

namespace QuaneRex.DAL
{
    public partial class vwExcelExport
    {
        // Opened on first use, so the rows the export builds carry no context of their own.
        private nopEntities _en;
        /// <summary>
        /// Every access to the context goes through this property, so a row that never calls
        /// GetTotalRecs never opens one; GetTotalRecs is the only member here that uses it.
        /// </summary>
        private nopEntities en
        {
            // The ?? keeps the first context in _en, so later calls on the same row reuse it
            // instead of opening a new one each time.
            get { return _en ?? (_en = new nopEntities()); }
        }

        /// <summary>
        /// The properties from here down follow the sheet's column order, so moving, renaming or
        /// inserting one shifts the columns of the DataTable the screen builds by reflection.
        /// </summary>
        public string ProcessThis { get; set; }
        public int Id { get; set; }
        public int ProductTypeId { get; set; }
        public int ParentGroupedProductId { get; set; }
        public string ParentGroupedSku { get; set; }
        public string VisibleIndividually { get; set; }
        public string Name { get; set; }
        public string ShortDescription { get; set; }
        public string FullDescription { get; set; }
        public string ShowOnHomePage { get; set; }
        public string MetaKeywords { get; set; }
        public string MetaDescription { get; set; }
        public string MetaTitle { get; set; }
        public string SeName { get; set; }
        public string AllowCustomerReviews { get; set; }
        public string Published { get; set; }
        public string Deleted { get; set; }
        public string LimitedToStores { get; set; }
        /// <summary>
        /// StoreList, CategoryList and ManufacturerList are each one string column, so all the
        /// stores, categories or manufacturers of a product share a single cell.
        /// </summary>
        public string StoreList { get; set; }
        public int VendorId { get; set; }
        public string Sku { get; set; }
        public string AllowedQuantities { get; set; }
        public string Gtin { get; set; }
        public int ProductTemplateId { get; set; }
        public string ManufacturerPartNumber { get; set; }
        public string ProcessCategories { get; set; }
        public string CategoryList { get; set; }
        public string ProcessImages { get; set; }
        public string ImagePath { get; set; }
        public string ImageName { get; set; }
        public string OverWriteImages { get; set; }
        public string ProcessManufacturers { get; set; }
        public string ManufacturerList { get; set; }
        public string IsGiftCard { get; set; }
        public int GiftCardTypeId { get; set; }
        /// <summary>
        /// Nullable columns such as this one can hold null rather than a zero, so an unset amount
        /// stays distinct from 0 in the row.
        /// </summary>
        public Nullable<decimal> OverriddenGiftCardAmount { get; set; }
        public string IsDownload { get; set; }
        public int DownloadId { get; set; }
        public string UnlimitedDownloads { get; set; }
        public int MaxNumberOfDownloads { get; set; }
        public Nullable<int> DownloadExpirationDays { get; set; }
        public int DownloadActivationTypeId { get; set; }
        public string HasSampleDownload { get; set; }
        public int SampleDownloadId { get; set; }
        public string HasUserAgreement { get; set; }
        public string UserAgreementText { get; set; }
        public string IsRecurring { get; set; }
        public int RecurringCycleLength { get; set; }
        public int RecurringCyclePeriodId { get; set; }
        public int RecurringTotalCycles { get; set; }
        public string IsShipEnabled { get; set; }
        public string IsFreeShipping { get; set; }
        public decimal AdditionalShippingCharge { get; set; }
        public string IsTaxExempt { get; set; }
        public int TaxCategoryId { get; set; }
        public int ManageInventoryMethodId { get; set; }
        public int StockQuantity { get; set; }
        public string DisplayStockAvailability { get; set; }
        public string DisplayStockQuantity { get; set; }
        public int MinStockQuantity { get; set; }
        public int LowStockActivityId { get; set; }
        public int NotifyAdminForQuantityBelow { get; set; }
        public int BackorderModeId { get; set; }
        public int OrderMinimumQuantity { get; set; }
        public int OrderMaximumQuantity { get; set; }
        public string DisableWishlistButton { get; set; }
        public string DisableBuyButton { get; set; }
        public string CallForPrice { get; set; }
        public string AvailableForPreOrder { get; set; }
        public Nullable<DateTime> PreOrderAvailabilityStartDateTimeUtc { get; set; }
        public decimal Price { get; set; }
        public decimal OldPrice { get; set; }
        public decimal ProductCost { get; set; }
        public string CustomerEntersPrice { get; set; }
        public decimal MinimumCustomerEnteredPrice { get; set; }
        public decimal MaximumCustomerEnteredPrice { get; set; }
        public string MarkAsNew { get; set; }
        public Nullable<DateTime> MarkAsNewStartDateTimeUtc { get; set; }
        public Nullable<DateTime> MarkAsNewEndDateTimeUtc { get; set; }
        /// <summary>
        /// Unlike the flag columns around it, this one is typed bool, so it holds a bool value and
        /// not the "True"/"False" text of ConvertBoolToString.
        /// </summary>
        public bool BasepriceEnabled { get; set; }
        public decimal BasepriceAmount { get; set; }
        public int BasepriceUnitId { get; set; }
        public decimal BasepriceBaseAmount { get; set; }
        public int BasepriceBaseUnitId { get; set; }
        public Nullable<decimal> SpecialPrice { get; set; }
        public Nullable<DateTime> SpecialPriceStartDateTimeUtc { get; set; }
        public Nullable<DateTime> SpecialPriceEndDateTimeUtc { get; set; }
        public decimal Weight { get; set; }
        public decimal Length { get; set; }
        public decimal Width { get; set; }
        public decimal Height { get; set; }
        public int PictureId { get; set; }
        public Nullable<DateTime> AvailableStartDateTimeUtc { get; set; }
        public Nullable<DateTime> AvailableEndDateTimeUtc { get; set; }
        public int WarehouseId { get; set; }
        public int DeliveryDateId { get; set; }
        public int DisplayOrder { get; set; }
        /// <summary>
        /// CreatedOnUtc and UpdatedOnUtc are not nullable, unlike the date columns above, so every
        /// row carries a value for both.
        /// </summary>
        public DateTime CreatedOnUtc { get; set; }
        public DateTime UpdatedOnUtc { get; set; }
        public string AllowAddingOnlyExistingAttributeCombinations { get; set; }
        public string AdminComment { get; set; }
        public string HasTierPrices { get; set; }
        public string IsRental { get; set; }
        public int RentalPriceLength { get; set; }
        /// <summary>
        /// Matches the LengthId of an entry in the rental period drop-down, whose LengthName is the
        /// text shown for it.
        /// </summary>
        public int RentalPricePeriodId { get; set; }
        public string IsService { get; set; }
        public string UseMultipleWarehouses { get; set; }
        public string ShipSeparately { get; set; }

        /// <summary>
        /// The number of products whose Deleted flag equals isDeleted, the same choice
        /// GetProductsForExport pages through.
        /// </summary>
        public int GetTotalRecs(bool isDeleted)
        {
            // The count runs as one query over the Products set, and the first call opens the
            // context. Neither argument counts every product: with 10 products of which 3 are
            // deleted, true gives 3 and false gives 7.
            return en.Products.Count(p => p.Deleted == isDeleted);
        }

        /// <summary>
        /// A flag as the spreadsheet holds it: "True" or "False".
        /// </summary>
        private static string ConvertBoolToString(bool value)
        {
            // These are the same texts bool.ToString gives, so bool.Parse reads either one back.
            return value ? "True" : "False";
        }
    }
}
