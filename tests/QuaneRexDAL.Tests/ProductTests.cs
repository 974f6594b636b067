/*
 * Round-trips products through the product, category and lookup services. Each test inserts a
 * product with a unique marked SKU and attaches related rows: category and manufacturer mappings,
 * a variant, tier prices or a URL record. It reads them back through the query methods and, where
 * covered, updates and deletes them. Reads after writes often use a new service instance. Every
 * finally block removes child rows before the products they point to, each through its own context
 * in Store.Remove, so cleanup still runs after a failed assertion.
 */
using System;
using System.Linq;
using QuaneRex.DAL;
using QuaneRex.DAL.svcCategory;
using Xunit;

namespace QuaneRexDAL.Tests
{
    public class ProductTests
    {
        [Fact]
        public void Product_with_category_and_manufacturer_mappings_round_trip()
        {
            // Upper-casing the mark gives a SKU of QXTEST- followed by ten hex digits in capitals,
            // so the lower-case lookups below test case handling.
            string sku = Store.Mark().ToUpper();
            var svc = new svcProduct();
            int pid = svc.InsertProductQuery(Store.NewProduct(sku, "Round trip"));
            int catId = 0, manId = 0;
            try
            {
                Assert.True(pid > 0);
                catId = new Nop_Category().InsertCategory(new Category { Name = sku, Published = true,
                    CreatedOnUtc = DateTime.UtcNow, UpdatedOnUtc = DateTime.UtcNow });
                var lookup = new svcLookup();
                lookup.InsertManufacturer(new Manufacturer { Name = sku, Published = true,
                    CreatedOnUtc = DateTime.UtcNow, UpdatedOnUtc = DateTime.UtcNow });
                // The id is found by the unique name, not taken from InsertManufacturer, and
                // Single throws if the name matched zero or several rows.
                manId = lookup.GetManufacturerAll().Single(m => m.Name == sku).Id;

                var maps = new Nop_Product_Category_Mapping();
                maps.InsertProductCategoryMap(new Product_Category_Mapping { ProductId = pid, CategoryId = catId });
                svc.InsertProductManufacturer(new Product_Manufacturer_Mapping { ProductId = pid, ManufacturerId = manId });
                Assert.Single(maps.GetDataByProductIDCatID(pid, catId));
                Assert.Contains(svc.GetAllProductManufacturerDataByManufacturerID(manId), m => m.ProductId == pid);

                // SKU lookup lower-cases both sides.
                Assert.Equal(pid, svc.GetProductDataBySku(sku.ToLower()).Single().Id);

                // The update passes a whole new product object carrying the same SKU; only Name
                // and Price are checked afterwards.
                var changed = Store.NewProduct(sku, "Changed name");
                changed.Price = 9.75m;
                svc.UpdateProductQueryByID(changed, pid);
                var read = new svcProduct().GetProductDataByProductID(pid).Single();
                Assert.Equal("Changed name", read.Name);
                Assert.Equal(9.75m, read.Price);

                maps.DeleteByProductIDCategoryID(pid, catId);
                svc.DeleteAllProductManufacturerByProductIDandManufacturerID(pid, manId);
                svc.DeleteProductByProductID(pid);
                // After the deletes both reads must come back empty; the finally block still
                // repeats the removals in case a step above threw.
                Assert.Empty(maps.GetDataByProductIDCatID(pid, catId));
                Assert.Empty(new svcProduct().GetProductDataByProductID(pid));
            }
            finally
            {
                Store.Remove(en => en.Product_Category_Mapping.Where(m => m.ProductId == pid));
                Store.Remove(en => en.Product_Manufacturer_Mapping.Where(m => m.ProductId == pid));
                Store.Remove(en => en.Products.Where(p => p.Id == pid));
                Store.Remove(en => en.Categories.Where(c => c.Id == catId));
                // The manufacturer is removed by name because manId stays 0 if the lookup above
                // failed.
                Store.Remove(en => en.Manufacturers.Where(m => m.Name == sku));
            }
        }

        [Fact]
        public void Variant_is_inserted_and_found_by_sku_whatever_its_case()
        {
            string sku = Store.Mark().ToUpper();
            var svc = new svcProduct();
            int pid = svc.InsertProductQuery(Store.NewProduct(sku, "Variant parent"));
            try
            {
                int pvid = svc.InsertVariantQuery(new ProductVariant { ProductId = pid, Name = "Variant", Sku = sku, Price = 3m,
                    CreatedOnUtc = DateTime.UtcNow, UpdatedOnUtc = DateTime.UtcNow });
                // A lower-cased SKU must find the variant that was stored in capitals.
                Assert.Equal(pvid, svc.GetAllVariantsBySKU(sku.ToLower()).Single().Id);
                Assert.Equal(pvid, new svcProduct().GetAllVariantsByProductID(pid).Single().Id);
                // A freshly inserted variant has had no discount applied, so this must be false.
                Assert.False(svc.DetermineIfProductVariantHasDiscountsApplied(pvid));
            }
            finally
            {
                // Variants go first because they reference the product by ProductId.
                Store.Remove(en => en.ProductVariants.Where(v => v.ProductId == pid));
                Store.Remove(en => en.Products.Where(p => p.Id == pid));
            }
        }

        [Fact]
        public void Tier_price_is_added_found_by_product_quantity_and_role_updated_and_listed()
        {
            string mark = Store.Mark();
            var svc = new svcProduct();
            int pid = svc.InsertProductQuery(Store.NewProduct(mark + "-1", mark));
            // The second product gets no tier price, so it shows how the sheet reports a product
            // without one.
            int bare = svc.InsertProductQuery(Store.NewProduct(mark + "-2", mark + " without tiers"));
            try
            {
                svc.AddTierPrice(new TierPrice { ProductId = pid, Quantity = 10, Price = 5m, CustomerRoleId = 1 });
                var tp = svc.GetTierPricesByProductIdAndQuantity(pid, 10, 1).Single();
                // The same product and quantity with customer role 2 yields nothing, so the role
                // is part of the match.
                Assert.Empty(svc.GetTierPricesByProductIdAndQuantity(pid, 10, 2));
                svc.UpdateTierPrice(tp.Id, 4.5m);
                Assert.Equal(4.5m, new svcProduct().GetTierPriceById(tp.Id).Single().Price);

                // The tier-price sheet: left joins of products, tier prices and customer roles.
                var sheet = new svcProduct().GetTierPricesWithProductAndProductVariant();
                // Single also checks that the sheet holds exactly one row for a product with one
                // tier price.
                var row = sheet.Single(r => r.ProductId == pid);
                Assert.Equal(10, row.Quantity);
                Assert.Equal("Administrators", row.CustomerRoleName);
                // With no tier price the left join still yields a row for the product, and its
                // Quantity reads as 0.
                Assert.Equal(0, sheet.Single(r => r.ProductId == bare).Quantity);
            }
            finally
            {
                Store.Remove(en => en.TierPrices.Where(t => t.ProductId == pid));
                Store.Remove(en => en.Products.Where(p => p.Id == pid || p.Id == bare));
            }
        }

        [Fact]
        public void Url_record_is_inserted_read_updated_and_deleted()
        {
            // The random entity id keys the URL record; no product row is created for it.
            int eid = new Random().Next(100000000, 200000000);
            string slug = Store.Mark();
            var svc = new svcProduct();
            try
            {
                svc.InsertSlugByPidLang(eid, 0, "Product", slug);
                Assert.Equal(slug, svc.GetSlugByEntID_EntName_Language(eid, 0, "Product"));
                svc.UpdateSlugByEntID_EntName_Language(eid, 0, "Product", slug + "-new");
                Assert.Equal(slug + "-new", new svcProduct().GetSlugByEntID_EntName_Language(eid, 0, "Product"));
                svc.DeleteSlugByLang_EntId_EntName(eid, 0, "Product");
                // Once deleted, the slug reads back as an empty string rather than null.
                Assert.Equal("", new svcProduct().GetSlugByEntID_EntName_Language(eid, 0, "Product"));
            }
            finally
            {
                Store.Remove(en => en.UrlRecords.Where(u => u.EntityId == eid));
            }
        }
    }
}
