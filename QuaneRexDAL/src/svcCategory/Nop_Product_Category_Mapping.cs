namespace QuaneRex.DAL.svcCategory
{
    using System.Collections.Generic;
    using System.Linq;
    using System.Data.Entity.Core.Objects;
    using System.Data.Entity.Core.Objects.DataClasses;
    using System.Data.Entity.Core.EntityClient;

    public class Nop_Product_Category_Mapping
    {
        /// <summary>
        /// One context per instance: every query and save in this class runs through it, so
        /// entities returned here stay tracked until SaveChanges is called on this same instance.
        /// </summary>
        nopEntities en = new nopEntities();
        Product_Category_Mapping dal = new Product_Category_Mapping();

        public List<Product_Category_Mapping> GetData()
        {

            var li = from o in en.Product_Category_Mapping
                     select o;

            var lst = li.ToList();
            return lst;
        }

        public List<Product_Category_Mapping> GetDataByProductID(int productid)
        {
            var li = from o in en.Product_Category_Mapping
                     where o.ProductId == productid 
                     select o;

            var lst = li.ToList();
            return lst;
        }
        /// <summary>
        /// Returns a tracked entity. Change its fields, then pass it to UpdateProductCategortyMap
        /// so the edits are saved through this context.
        /// </summary>
        public Product_Category_Mapping GetDataByProductIDandCategoryIDForUpdate(int productid, int categoryID)
        {
            var li = from o in en.Product_Category_Mapping
                     where o.ProductId == productid && o.CategoryId == categoryID
                     select o;

            // Returns null when no row matches the pair, and throws if more than one row does.
            return li.SingleOrDefault();
        }
        /// <summary>
        /// Get Product Category Mapping by product id and category id
        /// </summary>
        public List<Product_Category_Mapping> GetDataByProductIDCatID(int productid, int catid)
        {
            var li = from o in en.Product_Category_Mapping
                     where o.ProductId == productid && o.CategoryId == catid
                     select o;

            var lst = li.ToList();
            return lst;
        }

        /// <summary>
        /// Delete  Product Category mapping by Category Id
        /// </summary>
        public void DeleteByCategoryID(int catid)
        {
            var li = (from o in en.Product_Category_Mapping
                     where o.CategoryId == catid
                     select o);

            // Every mapping with this category id goes. When none exists the method does nothing.
            foreach (var det in li.ToList())
            {
                en.DeleteObject(det);
            }
            en.SaveChanges();
        }

        /// <summary>
        /// Delete Product Category mapping by product id
        /// </summary>
        public void DeleteByProductID(int productid)
        {
            var li = (from o in en.Product_Category_Mapping
                      where o.ProductId == productid
                      select o);

            // Every mapping with this product id goes. When none exists the method does nothing.
            foreach (var det in li.ToList())
            {
                en.DeleteObject(det);
            }
            en.SaveChanges();
        }

        /// <summary>
        /// Delete Product Category mapping by product Id and cat id
        /// </summary>
        public void DeleteByProductIDCategoryID(int productid, int catid)
        {
            var li = (from o in en.Product_Category_Mapping
                      where o.CategoryId == catid && o.ProductId == productid 
                      select o);
            // Returns null when the product and category are not linked, so the delete is skipped.
            var det = li.SingleOrDefault();

            if (det != null)
            {
                en.DeleteObject(det);
                en.SaveChanges();
            }
        }

        /// <summary>
        /// Insert  Product Category Mapping
        /// </summary>
        public void InsertProductCategoryMap(Product_Category_Mapping model)
        {
            // The model must not already be attached to another context. Its key is filled in only
            // after SaveChanges succeeds.
            en.Product_Category_Mapping.AddObject(model);
           
            en.SaveChanges();
        }

        /// <summary>
        /// Update Product Category Mapping
        /// </summary>
        public void UpdateProductCategortyMap(Product_Category_Mapping model)
        {
            // Persists only the changes this context is tracking. A model loaded through another
            // context or built by hand is not saved, and the argument itself is not read.
            en.SaveChanges();
        }
    }
}
