/*
 * Runs product queries whose projections, joins and filters the LINQ provider must turn into SQL,
 * and checks their results. These cover related-product rows with both product names, partial and
 * case-changed SKU searches, name and SKU searches ordered by name, and export rows with semicolon
 * lists of category and manufacturer ids. Each test inserts marked products and deletes them, with
 * their mappings, afterwards.
 */
using System;
using System.Linq;
using QuaneRex.DAL;
using Xunit;

namespace QuaneRexDAL.Tests
{
    /// <summary>LINQ shapes that the MySQL provider has to translate for MariaDB.</summary>
    public class QueryShapeTests
    {
        [Fact]
        public void Related_products_get_their_names_from_subqueries_in_the_projection()
        {
            string mark = Store.Mark();
            var svc = new svcProduct();
            int p1 = svc.InsertProductQuery(Store.NewProduct(mark + "-1", mark + " one"));
            int p2 = svc.InsertProductQuery(Store.NewProduct(mark + "-2", mark + " two"));
            try
            {
                svc.InsertRelatedProduct(new RelatedProduct { ProductId1 = p1, ProductId2 = p2, DisplayOrder = 1 });
                // FillByProductID1 filters on the first product of the pair and fills in both
                // names, one for each product id.
                var r = new svcProduct().FillByProductID1(p1).Single();
                Assert.Equal(mark + " one", r.Product1Name);
                Assert.Equal(mark + " two", r.Product2Name);
                // The same row is found from the other side by the second product's id.
                Assert.Equal(p1, new svcProduct().FillByProductID2(p2).Single().ProductId1);
            }
            finally
            {
                Store.Remove(en => en.RelatedProducts.Where(r => r.ProductId1 == p1));
                Store.Remove(en => en.Products.Where(p => p.Id == p1 || p.Id == p2));
            }
        }

        [Fact]
        public void Sku_search_uses_an_id_list_and_ignores_case()
        {
            string sku = Store.Mark().ToUpper();
            int pid = new svcProduct().InsertProductQuery(Store.NewProduct(sku, "Case"));
            try
            {
                // Example: a mark upper-cased to QXTEST-0A1B2C3D4E gives the search string
                // est-0a1b2c3d4e, a middle part in the other case. The stored SKU must still come
                // back in capitals, unchanged.
                var found = new svcProduct().GetDataOrderBySkuNL(false, sku.Substring(3).ToLower(), false);
                Assert.Equal(pid, found.Single().Id);
                Assert.Equal(sku, found.Single().Sku);
            }
            finally
            {
                Store.Remove(en => en.Products.Where(p => p.Id == pid));
            }
        }

        [Fact]
        public void Name_and_sku_searches_list_matches_by_name()
        {
            string mark = Store.Mark();
            var svc = new svcProduct();
            // B is inserted first, so it gets the lower SKU and id, and ordering by SKU or by id
            // would give B, A; the expected A, B holds only if the results are ordered by name.
            int pb = svc.InsertProductQuery(Store.NewProduct(mark + "-1", mark + " B"));
            int pa = svc.InsertProductQuery(Store.NewProduct(mark + "-2", mark + " A"));
            try
            {
                var byName = new[] { mark + " A", mark + " B" };
                Assert.Equal(byName, new svcProduct().GetDataOrderBySku(false, mark, false).Select(p => p.Name));
                // The third argument is flipped here, and the results are still expected in name
                // order.
                Assert.Equal(byName, new svcProduct().GetDataOrderBySku(false, mark, true).Select(p => p.Name));
                Assert.Equal(byName, new svcProduct().GetDataOrderByProductNameContains(false, mark, false).Select(p => p.Name));
            }
            finally
            {
                Store.Remove(en => en.Products.Where(p => p.Id == pa || p.Id == pb));
            }
        }

        [Fact]
        public void Export_rows_carry_the_category_store_and_manufacturer_lists()
        {
            string sku = Store.Mark();
            int pid = new svcProduct().InsertProductQuery(Store.NewProduct(sku, "Export"));
            try
            {
                using (var en = new nopEntities())
                {
                    // Mappings are added straight through the context for categories 7 and 8 and
                    // manufacturer 5; no category or manufacturer rows are created for these ids.
                    en.Product_Category_Mapping.AddObject(new Product_Category_Mapping { ProductId = pid, CategoryId = 7 });
                    en.Product_Category_Mapping.AddObject(new Product_Category_Mapping { ProductId = pid, CategoryId = 8 });
                    en.Product_Manufacturer_Mapping.AddObject(new Product_Manufacturer_Mapping { ProductId = pid, ManufacturerId = 5 });
                    en.SaveChanges();
                }
                var export = new vwExcelExport();
                // The row is picked by its unique SKU from everything returned; the third argument
                // is the total record count.
                var row = export.GetProductsForExport(false, 1, export.GetTotalRecs(false)).Single(r => r.Sku == sku);
                // Each id in a list is followed by a semicolon; the category checks ignore order,
                // while the single manufacturer gives exactly 5;.
                Assert.Contains("7;", row.CategoryList);
                Assert.Contains("8;", row.CategoryList);
                Assert.Equal("5;", row.ManufacturerList);
            }
            finally
            {
                Store.Remove(en => en.Product_Category_Mapping.Where(m => m.ProductId == pid));
                Store.Remove(en => en.Product_Manufacturer_Mapping.Where(m => m.ProductId == pid));
                Store.Remove(en => en.Products.Where(p => p.Id == pid));
            }
        }
    }
}
