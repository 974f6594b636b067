/*
 * Product reads, writes and checks for the admin tool, all run through the shared en object except
 * GetProductDataByProductID, which opens its own nopEntities. Queries end in ToList or Count, so
 * the returned lists are fully loaded in memory. UpdateProductUsingModel only copies field values
 * onto a loaded product; UpdateProductQueryByID and UpdateProductQueryBySKU load the product, call
 * it, then save, and a caller who uses it directly must call UpdateProductQuery afterwards.
 * Insert, delete and the tier-price flag update each save at once.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using QuaneRex.DAL;

namespace QuaneRex.DAL
{
    /// <summary>
    /// This is the service for all product data operations.
    /// </summary>
    public partial class svcProduct
    {
        //Functional Methods
        /// <summary>
        /// This is the service method that creates the missing images list. (First 100 products by ID).
        /// </summary>
        /// <returns>MODEL: list that contains list of products that have no images.</returns>
        public List<Product> GetDataWithMissingImagesNL(bool chkDeleted)
        {
            // The result holds new Product objects that carry only Name, Id, Sku and Price; every
            // other field keeps its default and en does not track them.
            List<Product> proddata = new List<Product>();

            //Create An Entity For Products to use later in the join filter
            var product = from z in en.Products select z;
            // Only the first 100 products by Id are checked, so a product past that point is never
            // reported even when it has no picture.
            var products = product.OrderBy(b => b.Id).Take(100).ToList();

            var pictureMaps = from z in en.Product_Picture_Mapping select z;
            // The whole picture-mapping table is loaded into memory, so the join below runs in
            // LINQ to Objects rather than in the database.
            var pMaps = pictureMaps.ToList();

            // The group join keeps every product: one row per mapping, or one row whose PMapId is
            // 0 when DefaultIfEmpty yields null. For example, with products 1, 2 and 3, two
            // mappings for product 1 and one for product 3, the rows are (1,m1), (1,m2), (2,0) and
            // (3,m3).
            var zxcDataB = from Pid in products
                           join pmap in pMaps on Pid.Id equals pmap.ProductId into gj
                           from subPid in gj.DefaultIfEmpty()
                           select new
                           {
                               Id = Pid.Id,
                               Sku = Pid.Sku,
                               Price = Pid.Price,
                               Name = Pid.Name,
                               PMapId = subPid == null ? Convert.ToInt32("0") : subPid.Id
                           };

            // Keeping PMapId 0 leaves only products that have no mapping, which is product 2 in
            // the example above. A product with several mappings gives several non-zero rows, and
            // all of them drop out here.
            var zxcD = zxcDataB.Where(z=> z.PMapId == 0).ToList();


            //LINQ Left Join
            //http://stackoverflow.com/questions/6296178/linq-entities-join-vs-groupjoin

            foreach (var y in zxcD)
            {
                //Create A Product
                Product p = new Product
                {
                    Name = y.Name,
                    Id = y.Id,
                    Sku = y.Sku,
                    Price = y.Price
                };

                //Add it to the proddata list.
                proddata.Add(p);
            }

            return proddata;
        }

        /// <summary>
        /// Matches the SKU without regard to case by lowering both sides, so "AB-1" finds "ab-1". A
        /// null tmpSku throws on ToLower, and more than one product can come back if SKUs differ
        /// only in case.
        /// </summary>
        public List<Product> GetProductDataBySku(string tmpSku)
        {
            //Convert Product SKU To Lower Case
            tmpSku = tmpSku.ToLower();

            var products = en.Products.Where(z => z.Sku.ToLower() == tmpSku).ToList();

            return products;
        }

        public List<Product> GetProductDataByProductID(int pid)
        {
            // A new context is opened, so en does not track the returned products, and saving
            // through en will not persist changes made to them.
            nopEntities dBConnection = new nopEntities();
            var product = dBConnection.Products.Where(z => z.Id == pid).OrderBy(z=> z.Name).ToList();

            return product;
        }

        /// <summary>
        /// Also removes products flagged Deleted, because no filter is applied.
        /// </summary>
        public void DeleteAllProducts()
        {
            var cz = en.Products;

            // The products are loaded into a list first so that the loop removes items from a list
            // it already holds rather than from a query still being read.
            var products = (from o in cz select o).ToList();

            // SaveChanges runs once per product, so every delete is its own round trip, and if one
            // fails the products removed before it stay deleted.
            foreach (var info in products)
            {
                //Remove From The Entity
                (en.Products).Remove(info);

                //Save it
                en.SaveChanges();
            }
        }

        /// <summary>
        /// When no product has this Id the list is empty and nothing is removed or saved.
        /// </summary>
        public void DeleteProductByProductID(int pid)
        {
            var productA = en.Products.Where(o => o.Id == pid).ToList();

            foreach (var info in productA)
            {
                //Remove From The Entity
                (en.Products).Remove(info);

                //Save it
                en.SaveChanges();
            }
        }

        /// <summary>
        /// The product is saved at once, and model.Id is read after the save, which is where Entity
        /// Framework writes back a key the database generates.
        /// </summary>
        public int InsertProductQuery(Product model)
        {
            en.Products.Add(model);

            //Save it
            en.SaveChanges();

            return model.Id;
        }

        /// <summary>
        /// Persists whatever changes en is tracking, such as edits made to products that were
        /// loaded through en.
        /// </summary>
        public void UpdateProductQuery(Product model)
        {
            //Save Changes
            en.SaveChanges();
        }

        /// <summary>
        /// Copies the model's values onto p, which is normally an entity loaded through en, but
        /// does not save them. Id is never copied, so p keeps its key, and Deleted is copied, so an
        /// update can restore a deleted product.
        /// </summary>
        public void UpdateProductUsingModel(Product p, Product model)
        {

            //Replace those values with the values from the model object.
            p.AdditionalShippingCharge = model.AdditionalShippingCharge;
            p.AdminComment = model.AdminComment;
            p.AllowBackInStockSubscriptions = model.AllowBackInStockSubscriptions;
            p.AllowCustomerReviews = model.AllowCustomerReviews;
            p.AllowedQuantities = model.AllowedQuantities;
            p.ApprovedRatingSum = model.ApprovedRatingSum;
            p.ApprovedTotalReviews = model.ApprovedTotalReviews;
            p.AutomaticallyAddRequiredProducts = model.AutomaticallyAddRequiredProducts;
            p.AvailableEndDateTimeUtc = model.AvailableEndDateTimeUtc;
            p.AvailableForPreOrder = model.AvailableForPreOrder;
            p.AvailableStartDateTimeUtc = model.AvailableStartDateTimeUtc;
            p.BackorderModeId = model.BackorderModeId;
            p.CallForPrice = model.CallForPrice;

            // When the model's CreatedOnUtc is no later than ten years before now, for example the
            // default 0001-01-01 of an unset DateTime, p's creation date becomes DateTime.Today,
            // which is the local date at midnight.
            DateTime tmpDatTim = new DateTime();
            if (DateTime.TryParse(Convert.ToString(model.CreatedOnUtc), out tmpDatTim) == true)
            {
                if (DateTime.Compare(model.CreatedOnUtc, DateTime.Now.AddYears(-10)) > 0)
                {
                    p.CreatedOnUtc = model.CreatedOnUtc;
                }
                else
                {
                    p.CreatedOnUtc = DateTime.Today;
                }
            }

            p.CustomerEntersPrice = model.CustomerEntersPrice;
            p.AllowAddingOnlyExistingAttributeCombinations = model.AllowAddingOnlyExistingAttributeCombinations;
            p.Deleted = model.Deleted;
            p.DisableBuyButton = model.DisableBuyButton;
            p.DisableWishlistButton = model.DisableWishlistButton;
            p.DisplayOrder = model.DisplayOrder;
            p.DisplayStockAvailability = model.DisplayStockAvailability;
            p.DisplayStockQuantity = model.DisplayStockQuantity;
            p.DownloadActivationTypeId = model.DownloadActivationTypeId;
            p.DownloadExpirationDays = model.DownloadExpirationDays;
            p.DownloadId = model.DownloadId;
            p.FullDescription = model.FullDescription;
            p.GiftCardTypeId = model.GiftCardTypeId;
            p.Gtin = model.Gtin;
            p.HasDiscountsApplied = model.HasDiscountsApplied;
            p.HasSampleDownload = model.HasSampleDownload;
            p.HasTierPrices = model.HasTierPrices;
            p.HasUserAgreement = model.HasUserAgreement;
            p.Height = model.Height;
            p.PreOrderAvailabilityStartDateTimeUtc = model.PreOrderAvailabilityStartDateTimeUtc;
            p.WarehouseId = model.WarehouseId;
             p.DeliveryDateId = model.DeliveryDateId;
            p.OverriddenGiftCardAmount = model.OverriddenGiftCardAmount;
            p.MarkAsNew = model.MarkAsNew;
            p.MarkAsNewEndDateTimeUtc = model.MarkAsNewEndDateTimeUtc;
            p.MarkAsNewStartDateTimeUtc = model.MarkAsNewStartDateTimeUtc;
            p.IsRental = model.IsRental;
            p.RentalPriceLength = model.RentalPriceLength;
            p.RentalPricePeriodId = model.RentalPricePeriodId;
            p.ShipSeparately = model.ShipSeparately;
            p.IsTelecommunicationsOrBroadcastingOrElectronicServices = model.IsTelecommunicationsOrBroadcastingOrElectronicServices;
            p.UseMultipleWarehouses = model.UseMultipleWarehouses;

            p.IsDownload = model.IsDownload;
            p.IsFreeShipping = model.IsFreeShipping;
            p.IsGiftCard = model.IsGiftCard;
            p.IsRecurring = model.IsRecurring;
            p.IsShipEnabled = model.IsShipEnabled;
            p.IsTaxExempt = model.IsTaxExempt;
            p.Length = model.Length;
            p.LimitedToStores = model.LimitedToStores;
            p.LowStockActivityId = model.LowStockActivityId;
            p.ManageInventoryMethodId = model.ManageInventoryMethodId;
            p.ManufacturerPartNumber = model.ManufacturerPartNumber;
            p.MaximumCustomerEnteredPrice = model.MaximumCustomerEnteredPrice;
            p.MaxNumberOfDownloads = model.MaxNumberOfDownloads;
            p.MetaDescription = model.MetaDescription;
            p.MetaKeywords = model.MetaKeywords;
            p.MetaTitle = model.MetaTitle;
            p.MinimumCustomerEnteredPrice = model.MinimumCustomerEnteredPrice;
            p.MinStockQuantity = model.MinStockQuantity;
            p.Name = model.Name;
            p.NotApprovedRatingSum = model.NotApprovedRatingSum;
            p.NotApprovedTotalReviews = model.NotApprovedTotalReviews;
            p.NotifyAdminForQuantityBelow = model.NotifyAdminForQuantityBelow;
            p.OldPrice = model.OldPrice;
            p.OrderMaximumQuantity = model.OrderMaximumQuantity;
            p.OrderMinimumQuantity = model.OrderMinimumQuantity;
            p.ParentGroupedProductId = model.ParentGroupedProductId;
            p.Price = model.Price;
            p.ProductCost = model.ProductCost;
            p.ProductTemplateId = model.ProductTemplateId;
            p.ProductTypeId = model.ProductTypeId;
            p.Published = model.Published;
            p.RecurringCycleLength = model.RecurringCycleLength;
            p.RecurringCyclePeriodId = model.RecurringCyclePeriodId;
            p.RecurringTotalCycles = model.RecurringTotalCycles;
            p.RequiredProductIds = model.RequiredProductIds;
            p.RequireOtherProducts = model.RequireOtherProducts;
            p.SampleDownloadId = model.SampleDownloadId;
            p.ShortDescription = model.ShortDescription;
            p.ShowOnHomePage = model.ShowOnHomePage;
            p.Sku = model.Sku;
            p.SpecialPrice = model.SpecialPrice;
            p.SpecialPriceEndDateTimeUtc = model.SpecialPriceEndDateTimeUtc;
            p.SpecialPriceStartDateTimeUtc = model.SpecialPriceStartDateTimeUtc;
            p.StockQuantity = model.StockQuantity;
            p.SubjectToAcl = model.SubjectToAcl;
            p.TaxCategoryId = model.TaxCategoryId;
            p.UnlimitedDownloads = model.UnlimitedDownloads;
            // UpdatedOnUtc comes from the model and is not set to the current time here, so the
            // caller has to supply it.
            p.UpdatedOnUtc = model.UpdatedOnUtc;
            p.UserAgreementText = model.UserAgreementText;
            p.VendorId = model.VendorId;
            p.VisibleIndividually = model.VisibleIndividually;
            p.Weight = model.Weight;
            p.Width = model.Width;



            // Base-price settings are copied as they stand, with no check that the unit Ids refer
            // to existing units.
            p.BasepriceAmount = model.BasepriceAmount;
            p.BasepriceBaseAmount = model.BasepriceBaseAmount;
            p.BasepriceBaseUnitId = model.BasepriceBaseUnitId;
            p.BasepriceEnabled = model.BasepriceEnabled;
            p.BasepriceUnitId = model.BasepriceUnitId;
            p.WarehouseId = model.WarehouseId;
            p.DeliveryDateId = model.DeliveryDateId;
            p.PreOrderAvailabilityStartDateTimeUtc = model.PreOrderAvailabilityStartDateTimeUtc;
            p.IsTelecommunicationsOrBroadcastingOrElectronicServices = model.IsTelecommunicationsOrBroadcastingOrElectronicServices;
            p.ShipSeparately = model.ShipSeparately;
            p.IsRental = model.IsRental;
            p.RentalPriceLength = model.RentalPriceLength;
            p.RentalPricePeriodId = model.RentalPricePeriodId;
            p.UseMultipleWarehouses = model.UseMultipleWarehouses;
        }

        /// <summary>
        /// SingleOrDefault throws when two products share the exact SKU. When none matches, p is
        /// null, and UpdateProductUsingModel throws a NullReferenceException before anything is
        /// saved.
        /// </summary>
        public void UpdateProductQueryBySKU(Product model, string tmpSku)
        {
            //Get Product By SKU
            var p = en.Products.Where(z => z.Sku == tmpSku).SingleOrDefault();

            UpdateProductUsingModel(p, model);

            //Save Changes
            en.SaveChanges();
        }

        /// <summary>
        /// Loads, copies and saves in that order, so the save writes exactly the values that
        /// UpdateProductUsingModel copied. When no product has this Id, p is null and the copy
        /// throws.
        /// </summary>
        public void UpdateProductQueryByID(Product model, int pid)
        {
            //Get Product By ID
            var p = en.Products.Where(z => z.Id == pid).SingleOrDefault();

            UpdateProductUsingModel(p, model);

            //Save Changes
            en.SaveChanges();
        }


        /// <summary>
        /// This is the service method that returns an empty product list.
        /// </summary>
        /// <returns>MODEL: empty list of products.</returns>
        public List<Product> GetAllByNullresult()
        {
            Product product = new Product();

            var query =
                        from z in en.Products
                        where (false) && (z.Id == 9999999)
                        select z;

            var products = query.ToList();

            return products;
        }

        /// <summary>
        /// Leaves out products flagged Deleted and loads every remaining product with all of its
        /// columns.
        /// </summary>
        public List<Product> GetProductDataByActiveOnly()
        {
            Product product = new Product();
            var productdata = en.Products.Where(z => z.Deleted == false).ToList();

            return productdata;
        }

        /// <summary>
        /// Reads through en, so the products returned are tracked and later SaveChanges calls
        /// persist edits to them. The list has one item, or is empty when no product has this Id.
        /// </summary>
        public List<Product> GetProductDataById(int pid)
        {
            Product product = new Product();
            var productdata = en.Products.Where(z => z.Id == pid).ToList();

            return productdata;
        }

        /// <summary>
        /// Count runs as a single count in the database without loading any rows, and deleted
        /// products are included.
        /// </summary>
        public int CountAllProducts()
        {
            Product product = new Product();
            var query =
                        from z in en.Products
                        select z;

            var prodCount = query.Count();

            return prodCount; ;
        }

        /// <summary>
        /// Looks at the Discounts collection itself, not the HasDiscountsApplied flag, so the two
        /// can disagree. The result is false both when the product has no discounts and when no
        /// product has this Id.
        /// </summary>
        public bool DetermineIfProductHasDiscountsApplied(int pid)
        {
            bool returnValue = false;

            var queryGeneric =
                            (from n in en.Products
                                 where (n.Discounts.Count > 0) && (n.Id == pid)
                             select n).ToList();

            if (queryGeneric.Count > 0)
            {
                returnValue = true;
            }
            else
            {
                returnValue = false;
            }

            return returnValue;
        }

        /// <summary>
        /// Reads the TierPrices table directly, so the result can be used to bring the
        /// HasTierPrices flag into line through UpdateHasTierPrices. Every matching row is loaded
        /// only so that it can be counted.
        /// </summary>
        public bool DetermineIfProductHasTierPrice(int pid)
        {
            bool returnValue = false;

            var queryGeneric =
                            (from n in en.TierPrices
                             where (n.ProductId == pid)
                             select n).ToList();

            if (queryGeneric.Count > 0)
            {
                returnValue = true;
            }
            else
            {
                returnValue = false;
            }

            return returnValue;
        }

        /// <summary>
        /// Returns a non-deleted product only when its Id is exactly 9999999; in every other case
        /// the list is empty.
        /// </summary>
        public List<Product> GetAllProductsByNullResult()
        {
            var productB = en.Products
                .Where(z => (z.Id == 9999999) && (z.Deleted == false))
                .ToList();

            return productB;
        }

        /// <summary>
        /// Sets the flag of the product variant (the tier-price import passes a variant id, as tier
        /// prices belong to variants there) and of its product, and gives the variant's tier prices
        /// the product's id, which the product screens and the tier-price export read. When no
        /// variant has this Id, productA is null and setting the flag throws before anything is saved.
        /// </summary>
        public void UpdateHasTierPrices(bool HasTierPrices, int OriginalProductVariantID)
        {
            //Used To Update The Tier Prices Flag For The Product Variant
            var productA = en.ProductVariants.Where(o => o.Id == OriginalProductVariantID).SingleOrDefault();

            productA.HasTierPrices = HasTierPrices;
            en.Products.Where(o => o.Id == productA.ProductId).Single().HasTierPrices = HasTierPrices;
            en.TierPrices.Where(o => o.ProductVariantId == OriginalProductVariantID).ToList().ForEach(o => o.ProductId = productA.ProductId);

            //Save it
            en.SaveChanges();
        }

        /// <summary>
        /// Loads every related-product link with no filter or ordering.
        /// </summary>
        public List<RelatedProduct> GetAllRelatedProductData()
        {
            //Create the object of the entity.
            RelatedProduct relatedProd = new RelatedProduct();

            //Store all the related product data.
            var query =
                        from z in en.RelatedProducts
                        select z;

            var maps = query.ToList();

            return maps;
        }

        /// <summary>
        /// Counts the links that run from parentProd, in ProductId1, to childProd, in ProductId2.
        /// Direction matters: a link stored as (2, 1) is not counted when asking about (1, 2). A
        /// result of 0 means there is no link, and a result above 1 means the link is stored more
        /// than once.
        /// </summary>
        public int GetRelatedProductDataByParentAndChild(int parentProd, int childProd)
        {
            //Create the object of the entity.
            RelatedProduct relatedProd = new RelatedProduct();

            var mapsB = en.RelatedProducts
                .Where(z => (z.ProductId1 == parentProd) && (z.ProductId2 == childProd)).Count();

            return mapsB;
        }
    }
}
