/*
 * Looks up products through en, always filtering on the Deleted flag, then either on a SKU
 * substring or on an exact price. Two of the searches are limited to the 100 lowest product ids.
 * When blnGetComplete is true, each search returns the queried entities as they are. Otherwise it
 * fetches only Name, Id, Sku and Price and copies them into new Product objects. A separate method
 * keeps products that have no picture mapping by joining products and mappings in memory. The
 * category and manufacturer searches match the name of a category or manufacturer the product is
 * mapped to.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public partial class svcProduct
    {
        /// <summary>
        /// Returns data filtered by Sku among the first 100 products, ordered by Name
        /// </summary>
        /// <param name="tmpCriteria">String to look for</param>
        /// <returns>List<Product></returns>
        public List<Product> GetDataOrderBySkuNL(bool chkDeleted, string tmpCriteria, bool blnGetComplete)
        {

            var results = new List<Product>();

            // The 100 lowest ids are taken before the Deleted filter is applied. If 40 of those
            // products are deleted and chkDeleted is false, at most 60 rows can come back. The id
            // list then becomes a Contains filter in the next query.
            var prev100 = (from o in en.Products
                          orderby o.Id
                          select o.Id).Take(100).ToList();

            if (!blnGetComplete)
            {
                // Distinct compares all four projected fields. Because Id is one of them, only
                // exact duplicate rows are merged.
                var temporal =
                 (from z in en.Products
                  where prev100.Contains(z.Id) && z.Deleted == chkDeleted && z.Sku.Contains(tmpCriteria)
                  orderby z.Name
                  let c = new { Name = z.Name, Id = z.Id, Sku = z.Sku, Price = z.Price }
                  select c).Distinct().OrderBy(c => c.Name).ToList();

                foreach (var p in temporal)
                {
                    // Only these four properties are set. Every other Product property keeps its
                    // default value.
                    Product objProduct = new Product { Name = p.Name, Id = p.Id, Sku = p.Sku, Price = p.Price };
                    results.Add(objProduct);
                }
            }
            else
            {
                // Same filters as the projected branch, but the full entities are returned.
                results =
                 (from z in en.Products
                  where prev100.Contains(z.Id) && z.Deleted == chkDeleted && z.Sku.Contains(tmpCriteria)
                  orderby z.Name
                  select z).Distinct().OrderBy(z => z.Name).ToList();

            }
            return results;
        }

        /// <summary>
        /// Returns data filtered by Price, ordered by Name
        /// </summary>
        /// <param name="tmpCriteria">Price to look for</param>
        /// <returns>List<Product></returns>
        public List<Product> GetDataOrderByPrice(bool chkDeleted, string tmpCriteria, bool blnGetComplete)
        {
            
            var results = new List<Product>();

            decimal number;
            // Convert.ToDecimal parses with the current culture and throws FormatException on
            // non-numeric text. This method therefore fails on bad input, unlike
            // GetDataOrderBypriceNL.
            number = Convert.ToDecimal(tmpCriteria);

            if (!blnGetComplete)
            {
                // The price must match exactly: a search for 9.99 will not return a product priced
                // 9.995.
                var temporal = (from r in en.Products
                             where r.Deleted == chkDeleted && r.Price == number
                             orderby r.Name
                             select new { Name = r.Name, Id = r.Id, Sku = r.Sku, Price = r.Price }).Distinct().OrderBy(r => r.Name).ToList();

                foreach (var p in temporal)
                {
                    // These objects hold only the four projected fields.
                    Product objProduct = new Product { Name = p.Name, Id = p.Id, Sku = p.Sku, Price = p.Price };
                    results.Add(objProduct);
                }
            }
            else
            {
                results = (from r in en.Products
                           where r.Deleted == chkDeleted && r.Price == number
                           orderby r.Name
                           select r).Distinct().OrderBy(r => r.Name).ToList();
            }

            return results;
        }

        /// <summary>
        /// Returns data filtered by Price among the first 100 products, ordered by Name
        /// </summary>
        /// <param name="tmpCriteria">Price to look for</param>
        /// <returns>List<Product></returns>
        public List<Product> GetDataOrderBypriceNL(bool chkDeleted, string tmpCriteria, bool blnGetComplete)
        {

            var results = new List<Product>();
            decimal number;

            // If parsing fails, number stays 0, so bad text searches for products priced 0 instead
            // of throwing.
            decimal.TryParse(tmpCriteria, out number);

            // Same pre-selection as in GetDataOrderBySkuNL: the ids are chosen regardless of
            // Deleted, then filtered.
            var prev100 = (from o in en.Products
                           orderby o.Id
                           select o.Id).Take(100).ToList();

            if (!blnGetComplete)
            {
                var temporal = (from r in en.Products
                             where prev100.Contains(r.Id) && r.Deleted == chkDeleted && r.Price == number
                             orderby r.Name
                                select new { Name = r.Name, Id = r.Id, Sku = r.Sku, Price = r.Price }).Distinct().OrderBy(r => r.Name).ToList();

                foreach (var p in temporal)
                {
                    Product objProduct = new Product { Name = p.Name, Id = p.Id, Sku = p.Sku, Price = p.Price };
                    results.Add(objProduct);
                }
            }
            else
            {
                // Full-entity branch with the same id, Deleted and price filters.
                results = (from r in en.Products
                           where prev100.Contains(r.Id) && r.Deleted == chkDeleted && r.Price == number
                           orderby r.Name
                            select r).Distinct().OrderBy(r => r.Name).ToList();
            }

            return results;
        }

        /// <summary>
        /// Returns products that have no picture mapping
        /// </summary>
        /// <param name="chkDeleted">Deleted flag to look for</param>
        /// <returns>List<Product></returns>
        public List<Product> GetDataWithMissingImages(bool chkDeleted)
        {
            
            var results = new List<Product>();

            // Both tables are loaded in full with ToList, so the join and filter below run in
            // memory rather than in the database.
            var tmpProduct = ((from z in en.Products
                         where z.Deleted == chkDeleted
                         select z).ToList());

            var tmpMapping = ((from z in en.Product_Picture_Mapping
                         select z).ToList());

            // The group join followed by DefaultIfEmpty makes a left outer join. A product with no
            // mapping gets a null subPid, and its PMapId becomes 0. A product with three mappings
            // yields three rows, each holding a mapping's Id.
            var resultado = (from Pid in tmpProduct
                            join pmap in tmpMapping on Pid.Id equals pmap.ProductId into gj
                            from subPid in gj.DefaultIfEmpty()
                            select new { Id = Pid.Id, Sku = Pid.Sku, Price = Pid.Price, Name = Pid.Name, PMapId = (subPid == null ? Convert.ToInt32("0") : subPid.Id) }).ToList();

            // Keeping PMapId 0 leaves only products with no mapping row, each listed once.
            var temporal = (from z in resultado
                            where z.PMapId == 0
                            select z).ToList();

            foreach (var p in temporal)
            {
                // The result carries only Name, Id, Sku and Price, just like the projected search
                // results.
                Product objProduct = new Product { Name = p.Name, Id = p.Id, Sku = p.Sku, Price = p.Price };
                results.Add(objProduct);
            }

            return results;
        }

        /// <summary>
        /// Returns products mapped to the category whose id is tmpCriteria (the search screens pass
        /// the id of the category chosen in their list), ordered by Name
        /// </summary>
        public List<Product> GetDataByCategory(bool chkDeleted, string tmpCriteria, bool blnGetComplete)
        {
            int catId = Convert.ToInt32(tmpCriteria);
            var ids = from m in en.Product_Category_Mapping
                      where m.CategoryId == catId
                      select m.ProductId;
            return GetDataByProductIds(ids, chkDeleted, blnGetComplete);
        }

        /// <summary>
        /// GetDataByCategory among the first 100 products
        /// </summary>
        public List<Product> GetDataByCategoryNL(bool chkDeleted, string tmpCriteria, bool blnGetComplete)
        {
            var prev100 = (from o in en.Products orderby o.Id select o.Id).Take(100).ToList();
            int catId = Convert.ToInt32(tmpCriteria);
            var ids = from m in en.Product_Category_Mapping
                      where m.CategoryId == catId && prev100.Contains(m.ProductId)
                      select m.ProductId;
            return GetDataByProductIds(ids, chkDeleted, blnGetComplete);
        }

        /// <summary>
        /// Returns products mapped to the manufacturer whose id is tmpCriteria (the search screens
        /// pass the id of the manufacturer chosen in their list), ordered by Name
        /// </summary>
        public List<Product> GetDataByManufacturer(bool chkDeleted, string tmpCriteria, bool blnGetComplete)
        {
            int manId = Convert.ToInt32(tmpCriteria);
            var ids = from m in en.Product_Manufacturer_Mapping
                      where m.ManufacturerId == manId
                      select m.ProductId;
            return GetDataByProductIds(ids, chkDeleted, blnGetComplete);
        }

        /// <summary>
        /// GetDataByManufacturer among the first 100 products
        /// </summary>
        public List<Product> GetDataByManufacturerNL(bool chkDeleted, string tmpCriteria, bool blnGetComplete)
        {
            var prev100 = (from o in en.Products orderby o.Id select o.Id).Take(100).ToList();
            int manId = Convert.ToInt32(tmpCriteria);
            var ids = from m in en.Product_Manufacturer_Mapping
                      where m.ManufacturerId == manId && prev100.Contains(m.ProductId)
                      select m.ProductId;
            return GetDataByProductIds(ids, chkDeleted, blnGetComplete);
        }

        // The two-argument searches return the Name, Id, Sku and Price objects.
        public List<Product> GetDataOrderBySku(bool chkDeleted, string tmpCriteria) { return GetDataOrderBySku(chkDeleted, tmpCriteria, false); }
        public List<Product> GetDataOrderBySkuNL(bool chkDeleted, string tmpCriteria) { return GetDataOrderBySkuNL(chkDeleted, tmpCriteria, false); }
        public List<Product> GetDataOrderByPrice(bool chkDeleted, string tmpCriteria) { return GetDataOrderByPrice(chkDeleted, tmpCriteria, false); }
        public List<Product> GetDataOrderBypriceNL(bool chkDeleted, string tmpCriteria) { return GetDataOrderBypriceNL(chkDeleted, tmpCriteria, false); }
        public List<Product> GetDataByCategory(bool chkDeleted, string tmpCriteria) { return GetDataByCategory(chkDeleted, tmpCriteria, false); }
        public List<Product> GetDataByCategoryNL(bool chkDeleted, string tmpCriteria) { return GetDataByCategoryNL(chkDeleted, tmpCriteria, false); }
        public List<Product> GetDataByManufacturer(bool chkDeleted, string tmpCriteria) { return GetDataByManufacturer(chkDeleted, tmpCriteria, false); }
        public List<Product> GetDataByManufacturerNL(bool chkDeleted, string tmpCriteria) { return GetDataByManufacturerNL(chkDeleted, tmpCriteria, false); }

        /// <summary>
        /// Returns the products that have attributes (a product-attribute mapping), ordered by
        /// Name, as objects holding Name, Id and Sku. A blank tmpCriteria takes every name,
        /// otherwise the name must contain it.
        /// </summary>
        public List<Product> GetProductNameandSkuOnlyWithAttributes(bool chkDeleted, string tmpCriteria)
        {
            string text = tmpCriteria == null ? "" : tmpCriteria.Trim();
            var temporal = (from z in en.Products
                            where z.Deleted == chkDeleted && z.Name.Contains(text)
                               && en.Product_ProductAttribute_Mapping.Any(m => m.ProductId == z.Id)
                            orderby z.Name
                            select new { z.Name, z.Id, z.Sku }).ToList();
            return temporal.Select(p => new Product { Name = p.Name, Id = p.Id, Sku = p.Sku }).ToList();
        }

        private List<Product> GetDataByProductIds(IQueryable<int> ids, bool chkDeleted, bool blnGetComplete)
        {
            var products = from z in en.Products
                           where ids.Contains(z.Id) && z.Deleted == chkDeleted
                           orderby z.Name
                           select z;
            if (blnGetComplete)
                return products.ToList();
            var temporal = products.Select(z => new { z.Name, z.Id, z.Sku, z.Price }).Distinct().OrderBy(z => z.Name).ToList();
            return temporal.Select(p => new Product { Name = p.Name, Id = p.Id, Sku = p.Sku, Price = p.Price }).ToList();
        }
    }
}
