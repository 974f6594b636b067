/*
 * Builds one page of flat product export rows in two passes. A single query over en.Products picks
 * products by their Deleted flag, sorts them by Id and cuts out the requested page. For each
 * product it pulls its URL slug and its category, store and manufacturer ids, and it sets
 * the Process… and image columns to fixed values. Then a loop turns each projected product into a
 * vwExcelExport row: it joins the distinct ids of each collection into text, runs one more query
 * per grouped child to fetch the parent's SKU, and passes the boolean flags through
 * ConvertBoolToString.
 */
using System.Collections.Generic;
using System.Linq;
using System.Data.Entity;
using System.Data.Entity.Infrastructure;


namespace QuaneRex.DAL
{
    public partial class vwExcelExport
    {
        /// <summary>
        /// isDeleted picks either deleted or live products. startrec and endrec are 1-based,
        /// inclusive positions in Id order. For example, startrec 101 and endrec 200 return the
        /// 101st to 200th matching products. If endrec equals startrec - 1, the page is empty.
        /// </summary>
        public List< vwExcelExport> GetProductsForExport(bool isDeleted, int startrec, int endrec)
        {
            // The orderby is needed because LINQ to Entities only supports Skip on sorted input.
            // Sorting by the unique Id also keeps pages stable, so consecutive pages neither
            // overlap nor skip products. The Process…, OverWriteImages and image-name columns are
            // fixed literals and are not read from the product.
            bool isActive = !isDeleted;
            var products = (from p in en.Products
                     orderby p.Id
                     where (p.Deleted == isDeleted )
                     select new
                     {    ProcessThis = "'True",
                         Id=p.Id,  ProductTypeId = p.ProductTypeId, ParentGroupedProductId = p.ParentGroupedProductId, VisibleIndividually = p.VisibleIndividually,
                         VendorId = p.VendorId, Name = p.Name, ShortDescription = p.ShortDescription, FullDescription = p.FullDescription,
                         ShowOnHomePage = p.ShowOnHomePage, MetaKeywords = p.MetaKeywords, MetaDescription = p.MetaDescription,
                         MetaTitle = p.MetaTitle, AdminComment = p.AdminComment,
                         SeName = (from q in en.UrlRecords                 
                                   where q.EntityName == "Product" && q.IsActive == isActive &&    q.EntityId == p.Id && q.LanguageId == 0
                                   select q.Slug).FirstOrDefault(),

                         AllowCustomerReviews = p.AllowCustomerReviews, LimitedToStores = p.LimitedToStores,
                         Published = p.Published, Sku = p.Sku, VariantName = p.Name, ProcessCategories = "'True",
                         Categories = (from c in en.Product_Category_Mapping
                                       where c.ProductId == p.Id
                                       select c.CategoryId), 
                        Stores = (from s in en.StoreMappings
                                       where (s.EntityId  == p.Id && s.EntityName == "Product")
                                       select s.StoreId),
                         ProcessImages = "'False", OverWriteImages = "'True",  ImageName ="",

                         ProcessManufacturers = "'False", 
                         Manufacturers = (from m in en.Product_Manufacturer_Mapping
                                          where m.ProductId == p.Id
                                          select m.ManufacturerId),

                         ProcessVariantImage = "'False", VariantImageName="",
                         ManufacturerPartNumber = p.ManufacturerPartNumber, IsGiftCard = p.IsGiftCard,
                         GiftCardTypeId = p.GiftCardTypeId, IsDownload = p.IsDownload, DownloadId = p.DownloadId,UnlimitedDownloads = p.UnlimitedDownloads,
                        MaxNumberOfDownloads = p.MaxNumberOfDownloads, DownloadExpirationDays = p.DownloadExpirationDays, DownloadActivationTypeId = p.DownloadActivationTypeId,
                         HasSampleDownload = p.HasSampleDownload, SampleDownloadId = p.SampleDownloadId, HasUserAgreement = p.HasUserAgreement, 
                         UserAgreementText = p.UserAgreementText, IsRecurring = p.IsRecurring, RecurringCycleLength = p.RecurringCycleLength, RecurringCyclePeriodId = p.RecurringCyclePeriodId,
                         RecurringTotalCycles = p.RecurringTotalCycles, IsShipEnabled = p.IsShipEnabled, IsFreeShipping = p.IsFreeShipping,
                        AdditionalShippingCharge = p.AdditionalShippingCharge, IsTaxExempt = p.IsTaxExempt, TaxCategoryId = p.TaxCategoryId, ManageInventoryMethodId = p.ManageInventoryMethodId, StockQuantity = p.StockQuantity, 
                        DisplayStockAvailability = p.DisplayStockAvailability, DisplayStockQuantity = p.DisplayStockQuantity, MinStockQuantity = p.MinStockQuantity, LowStockActivityId = p.LowStockActivityId,
                         NotifyAdminForQuantityBelow = p.NotifyAdminForQuantityBelow, BackorderModeId = p.BackorderModeId, OrderMinimumQuantity = p.OrderMinimumQuantity, OrderMaximumQuantity = p.OrderMaximumQuantity,
                         AllowedQuantities = p.AllowedQuantities, DisableWishlistButton = p.DisableWishlistButton,
                         DisableBuyButton = p.DisableBuyButton, CallForPrice = p.CallForPrice, Price = p.Price, OldPrice = p.OldPrice, ProductCost = p.ProductCost, CustomerEntersPrice =p.CustomerEntersPrice,
                        MinimumCustomerEnteredPrice = p.MinimumCustomerEnteredPrice, MaximumCustomerEnteredPrice = p.MaximumCustomerEnteredPrice, BasepriceEnabled = p.BasepriceEnabled, BasepriceAmount = p.BasepriceAmount,
                         BasepriceUnitId = p.BasepriceUnitId, BasepriceBaseAmount = p.BasepriceBaseAmount, BasepriceBaseUnitId = p.BasepriceBaseUnitId, SpecialPrice = p.SpecialPrice, SpecialPriceStartDateTimeUtc = p.SpecialPriceStartDateTimeUtc,
                         SpecialPriceEndDateTimeUtc = p.SpecialPriceEndDateTimeUtc, Weight = p.Weight, Length = p.Length, Width = p.Width, Height = p.Height, CreatedOnUtc = p.CreatedOnUtc,
                         UpdatedOnUtc = p.UpdatedOnUtc, Deleted = p.Deleted, Gtin =p.Gtin, AvailableForPreOrder = p.AvailableForPreOrder, ProductTemplateId = p.ProductTemplateId,
                         DisplayOrder = p.DisplayOrder, PreOrderAvailabilityStartDateTimeUtc = p.PreOrderAvailabilityStartDateTimeUtc, WarehouseId = p.WarehouseId, DeliveryDateId =p.DeliveryDateId,
                         AllowAddingOnlyExistingAttributeCombinations = p.AllowAddingOnlyExistingAttributeCombinations, AvailableStartDateTimeUtc = p.AvailableStartDateTimeUtc, AvailableEndDateTimeUtc = p.AvailableEndDateTimeUtc,
                         HasTierPrices = p.HasTierPrices, MarkAsNew = p.MarkAsNew, MarkAsNewEndDateTimeUtc = p.MarkAsNewEndDateTimeUtc, MarkAsNewStartDateTimeUtc = p.MarkAsNewStartDateTimeUtc,
                         OverriddenGiftCardAmount = p.OverriddenGiftCardAmount, IsRental = p.IsRental, RentalPriceLength = p.RentalPriceLength, RentalPricePeriodId = p.RentalPricePeriodId, IsService = p.IsTelecommunicationsOrBroadcastingOrElectronicServices,
                         UseMultipleWarehouses = p.UseMultipleWarehouses, ShipSeparately = p.ShipSeparately

                     }).Skip(startrec -1).Take(endrec-startrec+1).ToList() ;


            // The result holds one row per projected product, in the same Id order. It stays empty
            // when the page has no products.
            List<vwExcelExport> exportList = new List<vwExcelExport>();
            // ToList has already run the query, so the loop works on loaded results. The
            // parent-SKU lookup below still makes one extra query for every grouped child.
            foreach (var item in products )
            {
                
                // The category ids are joined with a separator after each one. For ids 3 and 7 the
                // result is "3;7;". A product with no categories gets an empty string.
                string CategoryList = "";
                // Distinct removes ids that repeat in the mapping table. No ordering is applied,
                // so the order of ids inside the string is not guaranteed.
                List<int> clist = Enumerable.Distinct(item.Categories).ToList();
                // Repeated string concatenation is fine here because each product has only a few
                // mappings.
                foreach (int s in clist) 
                {
                    // The trailing ";" is added after every id, including the last one.
                    CategoryList = CategoryList + s.ToString() + ";";
                }
                // The store ids are built the same way as the categories. Only StoreMappings rows
                // whose EntityName is "Product" count.
                string StoreList = "";
                // The store ids are made distinct here, so a store mapped twice appears only
                // once.
                List<int> slist = Enumerable.Distinct(item.Stores).ToList();
                // Empty store mappings leave StoreList as "". LimitedToStores is exported
                // separately.
                foreach (int s in slist)
                {
                    // For example, stores 1 and 2 give "1;2;".
                    StoreList = StoreList + s.ToString() + ";";
                }
                // Manufacturer ids are collected and formatted in the same way as the categories,
                // even though ProcessManufacturers is fixed to "'False".
                string ManufacturerList = "";
                // The manufacturer ids are also made distinct here.
                List<int> mlist = Enumerable.Distinct(item.Manufacturers).ToList();
                // A product with no manufacturer mappings ends up with an empty ManufacturerList.
                foreach (int s in mlist)
                {
                    // Each manufacturer id is followed by ";".
                    ManufacturerList = ManufacturerList + s.ToString() + ";";
                }
                // Products without a parent keep "" here. If the parent id matches no product,
                // SingleOrDefault returns null and the exported SKU is null instead of "".
                string ParentGroupedSku ="";
                // Only positive parent ids trigger the lookup. A ParentGroupedProductId of 0 skips
                // the query entirely.
                if (item.ParentGroupedProductId > 0)
                ParentGroupedSku = (from p in en.Products
                                    where p.Id == item.ParentGroupedProductId
                                    select p.Sku).SingleOrDefault();
              
                    // Boolean flags are passed through ConvertBoolToString, but ids, amounts,
                    // texts and dates are copied unchanged. BasepriceEnabled is among the values
                    // copied without conversion. ImagePath and PictureId are fixed to "" and 0.
                    // ToUniversalTime leaves values whose Kind is Utc unchanged and treats an
                    // Unspecified Kind as local time.
                    vwExcelExport cdi = new vwExcelExport {ProcessThis = item.ProcessThis, Id = item.Id, ProductTypeId = item.ProductTypeId, ParentGroupedProductId = item.ParentGroupedProductId,
                ParentGroupedSku = ParentGroupedSku, VisibleIndividually = ConvertBoolToString(item.VisibleIndividually), Name = item.Name, 
                ShortDescription = item.ShortDescription, FullDescription = item.FullDescription, ShowOnHomePage = ConvertBoolToString(item.ShowOnHomePage), 
                MetaKeywords = item.MetaKeywords, MetaDescription = item.MetaDescription, MetaTitle = item.MetaTitle, SeName = item.SeName,
                AllowCustomerReviews = ConvertBoolToString(item.AllowCustomerReviews), Published = ConvertBoolToString(item.Published), 
                Deleted = ConvertBoolToString(item.Deleted), LimitedToStores = ConvertBoolToString(item.LimitedToStores), StoreList = StoreList, 
                VendorId = item.VendorId, Sku = item.Sku, AllowedQuantities = item.AllowedQuantities,  Gtin = item.Gtin,
                ProductTemplateId = item.ProductTemplateId, ManufacturerPartNumber = item.ManufacturerPartNumber, 
                ProcessCategories = item.ProcessCategories, CategoryList = CategoryList, 
                ProcessImages = item.ProcessImages, ImagePath = "", ImageName = item.ImageName, OverWriteImages = item.OverWriteImages, 
                ProcessManufacturers = item.ProcessManufacturers, ManufacturerList = ManufacturerList,
                IsGiftCard = ConvertBoolToString(item.IsGiftCard), GiftCardTypeId = item.GiftCardTypeId, 
                OverriddenGiftCardAmount = item.OverriddenGiftCardAmount, IsDownload = ConvertBoolToString(item.IsDownload), DownloadId = item.DownloadId,
                UnlimitedDownloads = ConvertBoolToString(item.UnlimitedDownloads), MaxNumberOfDownloads = item.MaxNumberOfDownloads,
                DownloadExpirationDays = item.DownloadExpirationDays, DownloadActivationTypeId = item.DownloadActivationTypeId, 
                HasSampleDownload = ConvertBoolToString(item.HasSampleDownload), SampleDownloadId = item.SampleDownloadId,
                HasUserAgreement = ConvertBoolToString(item.HasUserAgreement), UserAgreementText = item.UserAgreementText, 
                IsRecurring = ConvertBoolToString(item.IsRecurring), RecurringCycleLength = item.RecurringCycleLength, 
                RecurringCyclePeriodId = item.RecurringCyclePeriodId, RecurringTotalCycles = item.RecurringTotalCycles, 
                IsShipEnabled = ConvertBoolToString(item.IsShipEnabled), IsFreeShipping = ConvertBoolToString(item.IsFreeShipping),
                AdditionalShippingCharge = item.AdditionalShippingCharge, IsTaxExempt = ConvertBoolToString(item.IsTaxExempt), 
                TaxCategoryId = item.TaxCategoryId, ManageInventoryMethodId = item.ManageInventoryMethodId, StockQuantity = item.StockQuantity, 
                DisplayStockAvailability = ConvertBoolToString(item.DisplayStockAvailability), 
                DisplayStockQuantity = ConvertBoolToString(item.DisplayStockQuantity), MinStockQuantity = item.MinStockQuantity,
                LowStockActivityId = item.LowStockActivityId,
                NotifyAdminForQuantityBelow = item.NotifyAdminForQuantityBelow, BackorderModeId = item.BackorderModeId,
                OrderMinimumQuantity = item.OrderMinimumQuantity, OrderMaximumQuantity = item.OrderMaximumQuantity, DisableWishlistButton = ConvertBoolToString(item.DisableWishlistButton),
                DisableBuyButton = ConvertBoolToString(item.DisableBuyButton), CallForPrice = ConvertBoolToString(item.CallForPrice),
                AvailableForPreOrder = ConvertBoolToString(item.AvailableForPreOrder), PreOrderAvailabilityStartDateTimeUtc = item.PreOrderAvailabilityStartDateTimeUtc,
                Price = item.Price,  OldPrice = item.OldPrice,  ProductCost = item.ProductCost, CustomerEntersPrice = ConvertBoolToString(item.CustomerEntersPrice),
                MinimumCustomerEnteredPrice = item.MinimumCustomerEnteredPrice, MaximumCustomerEnteredPrice = item.MaximumCustomerEnteredPrice,
                MarkAsNew = ConvertBoolToString(item.MarkAsNew), MarkAsNewStartDateTimeUtc = item.MarkAsNewStartDateTimeUtc, MarkAsNewEndDateTimeUtc = item.MarkAsNewEndDateTimeUtc,
                BasepriceEnabled = item.BasepriceEnabled, BasepriceAmount = item.BasepriceAmount, BasepriceUnitId = item.BasepriceUnitId, BasepriceBaseAmount = item.BasepriceBaseAmount,
                BasepriceBaseUnitId = item.BasepriceBaseUnitId, SpecialPrice = item.SpecialPrice, SpecialPriceStartDateTimeUtc = item.SpecialPriceStartDateTimeUtc, 
                SpecialPriceEndDateTimeUtc = item.SpecialPriceEndDateTimeUtc, Weight = item.Weight, Length = item.Length, Width = item.Width, Height = item.Height, 
                PictureId = 0, AvailableStartDateTimeUtc = item.AvailableStartDateTimeUtc, AvailableEndDateTimeUtc = item.AvailableEndDateTimeUtc,
                WarehouseId = item.WarehouseId, DeliveryDateId = item.DeliveryDateId,
                DisplayOrder = item.DisplayOrder, CreatedOnUtc = item.CreatedOnUtc.ToUniversalTime(),  UpdatedOnUtc = item.UpdatedOnUtc.ToUniversalTime(),
                AllowAddingOnlyExistingAttributeCombinations = ConvertBoolToString(item.AllowAddingOnlyExistingAttributeCombinations),
                AdminComment = item.AdminComment, HasTierPrices = ConvertBoolToString(item.HasTierPrices), IsRental = ConvertBoolToString(item.IsRental), RentalPriceLength = item.RentalPriceLength,
                RentalPricePeriodId = item.RentalPricePeriodId, IsService = ConvertBoolToString(item.IsService), 
                UseMultipleWarehouses = ConvertBoolToString(item.UseMultipleWarehouses), ShipSeparately = ConvertBoolToString(item.ShipSeparately)};


                // Rows are added in loop order, so the list keeps the query's ascending Id order.
                exportList.Add(cdi);


                
            }

            // Callers get at most endrec - startrec + 1 rows. The list is shorter when fewer
            // products match past the skip point.
            return (exportList);
            
        }
        
    }
}
