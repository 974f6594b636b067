using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public partial class vwProductCategoryMap
    {
        /// <summary>
        /// Every instance creates its own nopEntities context as soon as it is constructed; the
        /// query methods read through it.
        /// </summary>
        private nopEntities en = new nopEntities();
        public virtual string Name { get; set; }
        public virtual int CategoryID { get; set; }
        public virtual int ProductID { get; set; }
        public virtual int ProductCategoryID { get; set; }
        public virtual string Sku { get; set; }

        /// <summary>
        /// The products mapped to the category, in product-name order.
        /// </summary>
        public List<vwProductCategoryMap> GetAllvwCategoryMapsByCatID(int categoryId)
        {
            return GetMaps(en.Product_Category_Mapping.Where(m => m.CategoryId == categoryId));
        }

        /// <summary>
        /// The category mappings of the product, in product-name order.
        /// </summary>
        public List<vwProductCategoryMap> GetAllvwCategoryMapsByProductID(int productId)
        {
            return GetMaps(en.Product_Category_Mapping.Where(m => m.ProductId == productId));
        }

        private List<vwProductCategoryMap> GetMaps(IQueryable<Product_Category_Mapping> maps)
        {
            var rows = (from m in maps
                        join p in en.Products on m.ProductId equals p.Id
                        orderby p.Name
                        select new { p.Name, m.CategoryId, m.ProductId, m.Id, p.Sku }).ToList();
            return rows.Select(r => new vwProductCategoryMap { Name = r.Name, CategoryID = r.CategoryId, ProductID = r.ProductId, ProductCategoryID = r.Id, Sku = r.Sku }).ToList();
        }
    }
}
