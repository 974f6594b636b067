using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    /// <summary>
    /// Flat row of a product-to-manufacturer mapping view.
    /// </summary>
    public class vwProductManufacturerMap
    {
        /// <summary>
        /// Each instance opens its own context, which the query methods use.
        /// </summary>
        private nopEntities en = new nopEntities();
        public virtual string Name { get; set; }
        public virtual int ManufacturerID { get; set; }
        public virtual int ProductID { get; set; }
        public virtual string ManufacturerName { get; set; }

        /// <summary>
        /// The products mapped to the manufacturer, in product-name order.
        /// </summary>
        public List<vwProductManufacturerMap> GetAllvwManufacturerMapsByManufacturerID(int manufacturerId)
        {
            return GetMaps(en.Product_Manufacturer_Mapping.Where(m => m.ManufacturerId == manufacturerId));
        }

        /// <summary>
        /// The manufacturer mappings of the product, in product-name order.
        /// </summary>
        public List<vwProductManufacturerMap> GetAllvwManufacturerMapsByProductID(int productId)
        {
            return GetMaps(en.Product_Manufacturer_Mapping.Where(m => m.ProductId == productId));
        }

        private List<vwProductManufacturerMap> GetMaps(IQueryable<Product_Manufacturer_Mapping> maps)
        {
            var rows = (from m in maps
                        join p in en.Products on m.ProductId equals p.Id
                        join man in en.Manufacturers on m.ManufacturerId equals man.Id
                        orderby p.Name
                        select new { p.Name, m.ManufacturerId, m.ProductId, ManufacturerName = man.Name }).ToList();
            return rows.Select(r => new vwProductManufacturerMap { Name = r.Name, ManufacturerID = r.ManufacturerId, ProductID = r.ProductId, ManufacturerName = r.ManufacturerName }).ToList();
        }
    }
}
