/*
 * Exercises the attribute service against the database: a product is created with a fresh marked
 * SKU, then an attribute and its product mapping are loaded by SKU and attribute name. Values are
 * added, one is loaded again and the values are read back, then the mapping is deleted. Every row
 * created is removed in the finally block through Store.Remove, whether or not an assertion
 * failed.
 */
using System;
using System.Linq;
using QuaneRex.DAL;
using Xunit;

namespace QuaneRexDAL.Tests
{
    public class AttributeTests
    {
        [Fact]
        public void Attribute_with_values_is_loaded_onto_a_product_by_sku_and_name()
        {
            string sku = Store.Mark(), attrName = Store.Mark();
            int pid = new svcProduct().InsertProductQuery(Store.NewProduct(sku, "With attribute"));
            var svc = new svcAttributes();
            int attrId = 0, mapId = 0;
            try
            {
                attrId = svc.LoadAttributes(attrName, "colour");
                mapId = svc.LoadAttributesToProducts(1, true, sku, attrName, "Pick one", 1, 0, 0, "", 0, "");
                Assert.True(mapId > 0);
                // Adding a value returns the id of the mapping it is attached to, which is found
                // through the SKU and attribute name, so it must equal mapId.
                Assert.Equal(mapId, svc.LoadAttributesDetailsToProducts(1, false, "Red", sku, attrName, 1m, 0m, "", 0m, 0, 0, 0, 0));
                svc.LoadAttributesDetailsToProducts(2, false, "Blue", sku, attrName, 2m, 0m, "", 0m, 0, 0, 0, 0);
                // Loading "Red" again updates the existing value instead of adding one.
                svc.LoadAttributesDetailsToProducts(3, true, "Red", sku, attrName, 1.5m, 0m, "", 0m, 0, 0, 0, 0);

                var values = new svcAttributes().Get_ProductAttributeValueByProductAttributeMappingId(mapId);
                // Sorting the names makes the check independent of read order, and exactly two
                // names shows that the reload did not add a second Red.
                Assert.Equal(new[] { "Blue", "Red" }, values.Select(v => v.Name).OrderBy(n => n).ToArray());
                Assert.Equal(1.5m, values.Single(v => v.Name == "Red").PriceAdjustment);

                svc.DeleteProductAttributeValuesByProductAttributeMappingId(mapId);
                svc.DeleteProduct_ProductAttribute_MappingById(mapId);
                Assert.Empty(new svcAttributes().Get_PVAVMapByProductId(pid));
            }
            finally
            {
                // Cleanup goes from children to parents: values, then mappings, then the
                // attribute, then the product.
                Store.Remove(en => en.ProductAttributeValues.Where(v => v.ProductAttributeMappingId == mapId));
                Store.Remove(en => en.Product_ProductAttribute_Mapping.Where(m => m.ProductId == pid));
                Store.Remove(en => en.ProductAttributes.Where(a => a.Id == attrId));
                Store.Remove(en => en.Products.Where(p => p.Id == pid));
            }
        }
    }
}
