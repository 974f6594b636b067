/*
 * Reads, adds and removes cross-sell links through one Entity Framework context held per instance;
 * each change is saved immediately. It also holds the product-variant reads and writes, the tier
 * prices by variant and the two-argument name searches that the import and stock screens call.
 */
#pragma warning disable 1591

namespace QuaneRex.DAL
{
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Data.Entity;
    using System.Linq;
    using System.Data.Entity.Infrastructure;

    
    public partial class svcProduct
    {
        /// <summary>
        /// Shared by all three methods, so entities loaded or added by one call stay tracked by
        /// this instance.
        /// </summary>
        private nopEntities en = new nopEntities();
        private Product dal = new Product();
        private int commandTimeout = 6000;

        public System.Collections.Generic.List<CrossSellProduct> FillByProductID2CrossSell(int prod2)
        {
            // Only links whose second product is prod2; each name comes from a subquery, so a
            // missing product gives a null name.
            var query = (from z in en.CrossSellProducts.Where(z => z.ProductId2 == prod2)
                         let c = new { z.Id, z.ProductId1, z.ProductId2,
                                       Product1Name = (from p in en.Products where p.Id == z.ProductId1 select p.Name).FirstOrDefault(),
                                       Product2Name = (from p in en.Products where p.Id == z.ProductId2 select p.Name).FirstOrDefault() }
                         select c).ToList();

            // Copied into new CrossSellProduct objects after the query runs, because LINQ to
            // Entities cannot construct a mapped entity inside a query.
            var result = new System.Collections.Generic.List<CrossSellProduct>();
            foreach (var item in query)
            {
                var model = new CrossSellProduct { Product1Name = item.Product1Name, Product2Name = item.Product2Name, ProductId2 = item.ProductId2, ProductId1 = item.ProductId1, Id = item.Id };
                result.Add(model);
            }
            return result;
        }

        public void DeleteQueryByProduct1andProduct2CrossSell(int prod1, int prod2)
        {
            // Throws if more than one link has this pair; if none exists, nothing is removed.
            var modelbyproduct1andproduct2 = en.CrossSellProducts.Where(o => o.ProductId1 == prod1 && o.ProductId2 == prod2).SingleOrDefault();
            if (modelbyproduct1andproduct2 != null)
            {
                en.CrossSellProducts.Remove(modelbyproduct1andproduct2);
                en.SaveChanges();
            }
        }

          public int InsertCrossSellProduct(CrossSellProduct model)
        {
            en.CrossSellProducts.Add(model);
            en.SaveChanges();
            // Read after SaveChanges, once any store-generated key is written back to model.
            return model.Id;
        }

        /// <summary>
        /// Returns detached Product objects with only Name and Id filled. They are built in memory
        /// and never attached, so editing them and calling an update method saves nothing.
        /// </summary>
        public List<Product> GetDataOrderByProductNameContains(bool chkDeleted, string tmpCriteria)
        {
            en.CommandTimeout = commandTimeout;
            // Contains becomes a SQL LIKE with the criterion wrapped in wildcards. An empty
            // criterion matches every name with the given Deleted flag.
            var results = from z in en.Products where z.Deleted == chkDeleted && z.Name.Contains(tmpCriteria) orderby z.Name select new { z.Name, z.Id };
            // Distinct is applied to the Name and Id pair. Because Id is unique per product, it
            // only removes duplicate rows, not products that share a name.
            var results2 = results.Distinct().OrderBy(h => h.Name).Select(h => new { h.Name, h.Id });

            List<Product> results3 = new List<Product>();
            foreach(var r2 in results2)
            {
                Product p = new Product();
                p.Name = r2.Name;
                p.Id = r2.Id;
                results3.Add(p);
            }

            return results3;          

        }

        /// <summary>
        /// The search only covers the 50 products with the lowest ids. Products beyond those never
        /// appear, even when their names match.
        /// </summary>
        public List<Product> GetDataOrderByProductNameNLContains(bool chkDeleted, string tmpCriteria)
        {
            en.CommandTimeout = commandTimeout;
            // The id list is read into memory first. The later Contains on it is sent to the
            // database as an IN list of up to 50 values.
            var query50 = (from o in en.Products orderby o.Id select o.Id).Take(50).ToList();

            var results = from z in en.Products where query50.Contains(z.Id) && z.Deleted == chkDeleted && z.Name.Contains(tmpCriteria) orderby z.Name select new { z.Name, z.Id };
            var results2 = results.Distinct().OrderBy(h => h.Name).Select(h => new { h.Name, h.Id });

            List<Product> results3 = new List<Product>();
            foreach (var r2 in results2)
            {
                Product p = new Product();
                p.Name = r2.Name;
                p.Id = r2.Id;
                results3.Add(p);
            }

            return results3;           

        }

        /// <summary>
        /// Lists each SKU that has at least one attribute mapping. Distinct collapses variants with
        /// several mappings, and those sharing a SKU, into one entry.
        /// </summary>
        public List<string> GetAllVariantsSKUWithAttrs()
        {
            en.CommandTimeout = commandTimeout;


            var results = (from z in en.ProductVariants join pvavMap in en.ProductVariant_ProductAttribute_Mapping 
                                       on z.Id equals pvavMap.ProductVariantId
                           select new
                           {
                               Sku = z.Sku
                           }).Distinct();


            return results.Select(z => z.Sku).ToList();

        }

        /// <summary>
        /// Uses the context's default timeout, not commandTimeout. It is true only when the variant
        /// exists and has at least one linked discount.
        /// </summary>
        public bool DetermineIfProductVariantHasDiscountsApplied(int pvid)
        {
            bool result = false;
            var results = (from z in en.ProductVariants where z.Discounts.Count > 0 && z.Id == pvid select z).ToList();
            if (results.Count > 0)
            {
                result = true;
            }
            else
            {
                result = false;
            }
            
            return result;
        }

        /// <summary>
        /// Any tier price row for the variant counts, whatever its quantity. This also runs with
        /// the default timeout.
        /// </summary>
        public bool DetermineIfProductVariantHasTierPrice(int pvid)
        {

            bool result = false;

            var results = (from z in en.TierPrices where z.ProductVariantId == pvid select z).ToList();

            if (results.Count > 0)
            {
                result = true;
            }
            else
            {
                result = false;
            }


            return result;
        }

        public List<ProductVariant> GetAllVariantsByProductID(int productID)
        {
            en.CommandTimeout = commandTimeout;

            var results = from z in en.ProductVariants where z.ProductId == productID select z;

            return results.ToList();
        }

        public List<ProductVariant> GetAllVariantsBySKU(string SKU)
        {
            en.CommandTimeout = commandTimeout;

            var results = from z in en.ProductVariants where z.Sku == SKU select z;

            return results.ToList();
        }

        /// <summary>
        /// Only variants whose product is among the 50 lowest product ids are searched, and deleted
        /// variants are skipped.
        /// </summary>
        public List<ProductVariant> GetAllVariantsBySKUNL(string SKU)
        {
            en.CommandTimeout = commandTimeout;

            var query50 = (from o in en.Products orderby o.Id select o.Id).Take(50).ToList();

            var results = from z in en.ProductVariants 
                          where query50.Contains(z.ProductId) && z.Deleted == false && z.Sku == SKU
                          orderby z.ProductId select z;

            return results.ToList();
        }

        public int InsertVariantQuery(ProductVariant model)
        {
            en.CommandTimeout = commandTimeout;

            en.ProductVariants.AddObject(model);
            en.SaveChanges();
            return model.Id;
        }

        /// <summary>
        /// Moves the variant to another product. The new product id is not checked here; any
        /// constraint failure surfaces from SaveChanges.
        /// </summary>
        public void UpdateVariantProductIDOnVariant(int ProductId, int OriginalProductVariantID)
        {

            en.CommandTimeout = commandTimeout;

            ProductVariant ez = (en.ProductVariants.Where(o => o.Id == OriginalProductVariantID)).SingleOrDefault<ProductVariant>();
            ez.ProductId = ProductId;
            en.SaveChanges();

        }

        /// <summary>
        /// Precondition: the variant must exist. Apart from the creation date handling, nearly
        /// every column is overwritten from the model, so the model must carry the full set of
        /// values, not just the changed ones.
        /// </summary>
        public void UpdateVariantQuery(ProductVariant model, int pvid)
        {


            en.CommandTimeout = commandTimeout;

            ProductVariant ez = (en.ProductVariants.Where(z => z.Id == pvid)).SingleOrDefault<ProductVariant>();

            ez.AdditionalShippingCharge = model.AdditionalShippingCharge;
            ez.AdminComment = model.AdminComment;

            ez.AvailableEndDateTimeUtc = model.AvailableEndDateTimeUtc;
            ez.AvailableStartDateTimeUtc = model.AvailableStartDateTimeUtc;

            ez.BackorderModeId = model.BackorderModeId;
            ez.CallForPrice = model.CallForPrice;

            DateTime s;

            if (DateTime.TryParse(Convert.ToString(model.CreatedOnUtc), out s))
            {
                if (DateTime.Compare(model.CreatedOnUtc, DateTime.Now.AddYears(-10)) > 0)
                {
                    ez.CreatedOnUtc = model.CreatedOnUtc;
                }
                else
                {
                    ez.CreatedOnUtc = DateTime.Today;
                }
            }
            
            // From here the fields are copied one to one. Any field left at its default in the
            // model, such as Price or StockQuantity at 0, overwrites the stored value.
            ez.CustomerEntersPrice = model.CustomerEntersPrice;
            ez.RecurringCycleLength = model.RecurringCycleLength;


            ez.RecurringCyclePeriodId = model.RecurringCyclePeriodId;
            ez.Deleted = model.Deleted;
            ez.Description = model.Description;
            ez.DisableBuyButton = model.DisableBuyButton;
            ez.DisplayOrder = model.DisplayOrder;
            ez.DisplayStockAvailability = model.DisplayStockAvailability;
            ez.DisplayStockQuantity = model.DisplayStockQuantity;
            ez.DownloadActivationTypeId = model.DownloadActivationTypeId;
            ez.DownloadExpirationDays = model.DownloadExpirationDays;
            ez.DownloadId = model.DownloadId;
            ez.GiftCardTypeId =model.GiftCardTypeId;
            ez.HasSampleDownload = model.HasSampleDownload;
            ez.HasUserAgreement = model.HasUserAgreement;
            ez.Height = model.Height;
            ez.IsDownload = model.IsDownload;
            ez.IsFreeShipping = model.IsFreeShipping;
            ez.IsGiftCard = model.IsGiftCard;
            ez.IsRecurring = model.IsRecurring;
            ez.IsShipEnabled = model.IsShipEnabled;
            ez.IsTaxExempt = model.IsTaxExempt;
            ez.Length = model.Length;
            ez.LowStockActivityId = model.LowStockActivityId;
            ez.ManageInventoryMethodId = model.ManageInventoryMethodId;
            ez.ManufacturerPartNumber = model.ManufacturerPartNumber;
            ez.MaximumCustomerEnteredPrice = model.MaximumCustomerEnteredPrice;
            ez.MaxNumberOfDownloads = model.MaxNumberOfDownloads;
            ez.MinimumCustomerEnteredPrice = model.MinimumCustomerEnteredPrice;
            ez.MinStockQuantity = model.MinStockQuantity;
            ez.Name = model.Name;
            ez.NotifyAdminForQuantityBelow = model.NotifyAdminForQuantityBelow;
            ez.OldPrice = model.OldPrice;
            ez.OrderMaximumQuantity = model.OrderMaximumQuantity;
            ez.OrderMinimumQuantity = model.OrderMinimumQuantity;
            ez.PictureId = model.PictureId;
            ez.Price = model.Price;
            ez.AllowedQuantities = model.AllowedQuantities;
            ez.ProductCost = model.ProductCost;
            ez.Published = model.Published;
            ez.SampleDownloadId = model.SampleDownloadId;
            ez.Sku = model.Sku;
            ez.StockQuantity = model.StockQuantity;
            ez.TaxCategoryId = model.TaxCategoryId;
            ez.RecurringTotalCycles = model.RecurringTotalCycles;
            ez.UnlimitedDownloads = model.UnlimitedDownloads;
            ez.UpdatedOnUtc = model.UpdatedOnUtc;
            ez.UserAgreementText = model.UserAgreementText;
            ez.Weight = model.Weight;
            ez.Width = model.Width;

            ez.Gtin = model.Gtin;
            ez.AvailableForPreOrder = model.AvailableForPreOrder;

            en.SaveChanges();
        }

        /// <summary>
        /// Exact match on quantity: a tier starting at 10 is not returned when asking for 12.
        /// </summary>
        public List<TierPrice> GetTierPricesByProductVariantIdAndQuantity(int pvid, int qty)
        {
            en.CommandTimeout = commandTimeout;

            var results = from tp in en.TierPrices where tp.Quantity == qty && tp.ProductVariantId == pvid
                          select tp;

            return results.ToList();
        }
    } 
}
#pragma warning restore 1591
