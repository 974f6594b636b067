/*
 * Wraps a single Nop_Product_Category_Mapping object so the admin tool can read, add, change and
 * remove the links between products and categories. Each method forwards its arguments unchanged
 * and returns the data layer's result, so failures and empty results come straight from there.
 * Only InsertProductCategoryMap builds its own record from separate values.
 */
using System.Collections.Generic;

namespace QuaneRex.BAL
{
   public class Category_Mappings
    {
        /// <summary>
        /// One instance per Category_Mappings object, shared by all of its methods.
        /// </summary>
        private QuaneRex.DAL.svcCategory.Nop_Product_Category_Mapping catmap  =  new QuaneRex.DAL.svcCategory.Nop_Product_Category_Mapping();
        public System.Collections.Generic.List<QuaneRex.DAL.Product_Category_Mapping> GetData()
        {
            System.Collections.Generic.List<QuaneRex.DAL.Product_Category_Mapping> catmappings = catmap.GetData();
            return catmappings;
        }
        public System.Collections.Generic.List<QuaneRex.DAL.Product_Category_Mapping> GetDataByProductID(int productid)
        {
            System.Collections.Generic.List<QuaneRex.DAL.Product_Category_Mapping> catmappings = catmap.GetDataByProductID(productid);
            return catmappings;
        }

        /// <summary>
        /// Returns a list even for one product and one category, so a caller can test its count for
        /// an existing link before inserting another.
        /// </summary>
        public System.Collections.Generic.List<QuaneRex.DAL.Product_Category_Mapping> GetDataByProductIDCatID(int productid, int catid)
        {
            System.Collections.Generic.List<QuaneRex.DAL.Product_Category_Mapping> catmappings = catmap.GetDataByProductIDCatID(productid, catid);
            return catmappings;
        }

        /// <summary>
        /// Returns a single mapping, the form UpdateProductCategortyMap takes back.
        /// </summary>
        public QuaneRex.DAL.Product_Category_Mapping GetDataByProductIDandCategoryIDForUpdate(int productid, int categoryID)
        {
            QuaneRex.DAL.Product_Category_Mapping catmapping = catmap.GetDataByProductIDandCategoryIDForUpdate(productid, categoryID);
            return catmapping;
        }

        public void DeleteByCategoryID(int catid)
        {
            catmap.DeleteByCategoryID(catid);
        }
        public void DeleteByProductID(int productid)
        {
            catmap.DeleteByProductID(productid);
        }
        public void DeleteByProductIDCategoryID(int productid,int catid)
        {
            catmap.DeleteByProductIDCategoryID(productid,catid);
        }
        public void InsertProductCategoryMap(int ProductID,
                                            int CategoryID,
                                            bool IsFeaturedProduct,
                                            int DisplayOrder)
        {
            // Only the four given values are set before the new mapping goes to the data layer,
            // and nothing is returned, so the caller gets no ID back.
            QuaneRex.DAL.Product_Category_Mapping mainmap = new QuaneRex.DAL.Product_Category_Mapping();
            mainmap.CategoryId = CategoryID;
            mainmap.DisplayOrder = DisplayOrder;
            mainmap.IsFeaturedProduct = IsFeaturedProduct;
            mainmap.ProductId = ProductID;
            catmap.InsertProductCategoryMap(mainmap);
        }

        public void UpdateProductCategortyMap(QuaneRex.DAL.Product_Category_Mapping model)
        {
            catmap.UpdateProductCategortyMap(model);
        }

      
    }
}
