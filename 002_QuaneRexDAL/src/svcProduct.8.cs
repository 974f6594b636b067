/*
 * Reads, adds and removes cross-sell links through one Entity Framework context held per instance;
 * each change is saved immediately.
 */
#pragma warning disable 1591

namespace QuaneRex.DAL
{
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
    } 
}
#pragma warning restore 1591
