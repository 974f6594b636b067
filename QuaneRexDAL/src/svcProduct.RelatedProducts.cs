/*
 * Loads the related-product links in which one product sits on the first side (FillByProductID1)
 * or the second side (FillByProductID2), and returns each link as a new RelatedProduct carrying
 * both product names. Each method filters en.RelatedProducts, looks up both names with subqueries
 * on en.Products, runs the query once, then copies every row into a RelatedProduct.
 */
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public partial class svcProduct
    {
        public List<RelatedProduct> FillByProductID1(int prod1)
        {
            var related = en.RelatedProducts.Where(z => z.ProductId1 == prod1);
            // Each name comes from its own subquery, and FirstOrDefault gives null when no product
            // has that id, so such a link is still returned, just with a null name.
            var projected = from z in related
                    select new { z, c = new { z.DisplayOrder, z.Id, z.ProductId1, z.ProductId2, Product1Name = en.Products.Where(p => p.Id == z.ProductId1).Select(p => p.Name).FirstOrDefault(), Product2Name = en.Products.Where(p => p.Id == z.ProductId2).Select(p => p.Name).FirstOrDefault() } };
            // ToList runs the query once here; the loop below only copies rows already in memory.
            var z1 = projected.Select(c => c.c).ToList();
            List<RelatedProduct> m = new List<RelatedProduct>();
            RelatedProduct mm;
            foreach (var item in z1)
            {
                mm = new RelatedProduct() { Product1Name = item.Product1Name, Product2Name = item.Product2Name, DisplayOrder = item.DisplayOrder, ProductId2 = item.ProductId2, ProductId1 = item.ProductId1, Id = item.Id };
                m.Add(mm);
            }
            // If no link matches, this list is empty, never null.
            return m;
        }

        public List<RelatedProduct> FillByProductID2(int prod2)
        {
            // Matches on the second side only, so a link is returned by FillByProductID1 for its
            // first product and by this method for its second.
            var related = en.RelatedProducts.Where(z => z.ProductId2 == prod2);
            var projected = from z in related
                    select new { z, c = new { z.DisplayOrder, z.Id, z.ProductId1, z.ProductId2, Product1Name = en.Products.Where(p => p.Id == z.ProductId1).Select(p => p.Name).FirstOrDefault(), Product2Name = en.Products.Where(p => p.Id == z.ProductId2).Select(p => p.Name).FirstOrDefault() } };
            var z1 = projected.Select(c => c.c).ToList();
            List<RelatedProduct> m = new List<RelatedProduct>();
            RelatedProduct mm;
            foreach (var item in z1)
            {
                mm = new RelatedProduct() { Product1Name = item.Product1Name, Product2Name = item.Product2Name, DisplayOrder = item.DisplayOrder, ProductId2 = item.ProductId2, ProductId1 = item.ProductId1, Id = item.Id };
                m.Add(mm);
            }
            return m;
        }
    }
}
