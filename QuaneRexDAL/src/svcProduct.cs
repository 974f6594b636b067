/*
 * Queries the Products set of en and returns product lists for a back-office search. Each search
 * filters on the Deleted flag and on a name or SKU criterion, and orders by Name. It then returns
 * either full Product entities or lightweight Product objects holding only Name, Id, Sku and
 * Price, depending on blnGetComplete. The NL variants first read the ids of the 100 lowest-id
 * products and search only among those. Two methods call ObjectContextExtensions.ClearCache(en) before querying.
 */
#pragma warning disable 1591

namespace QuaneRex.DAL
{
    using System;
    using System.Data.Entity.Core.EntityClient;
    using System.Data.Entity.Core.Objects;
    using System.Data.Entity.Core.Objects.DataClasses;
    using System.Linq;
    
public partial class svcProduct
    {
    
        public System.Collections.Generic.List<Product> GetAllProductData() {            
            // The identity Select adds nothing, and ToList loads every row with no filter or
            // order, so the result grows with the table.
            var tmp = en.Products.Select(z => z).ToList(); 
            
            return tmp; 
        }

        /// <summary>
        /// Searches for a substring of Name among products whose Deleted equals chkDeleted. When
        /// blnGetComplete is false, the results are new Product objects carrying four fields; when
        /// it is true, they are full entities read without change tracking. An empty match gives an
        /// empty list, never null.
        /// </summary>
        public System.Collections.Generic.List<Product> GetDataOrderByProductNameContains(bool chkDeleted, string tmpCriteria, bool blnGetComplete) { 
            System.Collections.Generic.List<Product> result = new System.Collections.Generic.List<Product>(); 
            
            if (blnGetComplete == false)
            {
                // The anonymous projection keeps the SQL to Name, Id, Sku and Price, and Distinct
                // drops rows whose four values all coincide. For example, the criterion "bolt"
                // matches both "Hex Bolt" and "Bolt M6".
                var tmp = en.Products.AsNoTracking().Where(z => z.Deleted == chkDeleted && z.Name.Contains(tmpCriteria)).Select(z => new { z = z, c = new {  z.Name, z.Id, z.Sku, z.Price } }).Select(x => x.c).Distinct().OrderBy(x => x.Name).ToList(); 
                
                result = new System.Collections.Generic.List<Product>();
                foreach (var i in tmp)
                {
                    // These Product instances are built in memory rather than loaded, so every
                    // property other than the four copied keeps its default value.
                    Product tmpProduct1 = new Product() { Name = i.Name,
                                                            Id = i.Id,
                                                            Sku = i.Sku,
                                                            Price = i.Price
                                                          };
                    result.Add(tmpProduct1);
                }
            } else {
                // Returns whole entities with all columns, so callers that need more than the four
                // summary fields pass blnGetComplete as true.
                result = en.Products.AsNoTracking().Where(z => z.Deleted == chkDeleted && z.Name.Contains(tmpCriteria)).OrderBy(z => z.Name).ToList(); 
            }
            
            return result; 
        }

        /// <summary>
        /// Matches the exact name with the Deleted filter, and always returns trimmed four-field
        /// objects; there is no full-entity option.
        /// </summary>
        public System.Collections.Generic.List<Product> GetDataOrderByProductNameEquals(bool chkDeleted, string tmpCriteria) { 
var tmp = en.Products.AsNoTracking().Where(z => z.Deleted == chkDeleted && z.Name.Equals(tmpCriteria)).OrderBy(z => z.Name).Select(z => new { z = z, c = new {  z.Name, z.Id, z.Sku, z.Price } }).Select(x => x.c).Distinct().ToList(); 
                    
                    System.Collections.Generic.List<Product> result = new System.Collections.Generic.List<Product>();
                    foreach (var i in tmp)
                    {
                        Product tmpProduct1 = new Product() { Name = i.Name,
                           						   Id = i.Id,
                           						   Sku = i.Sku,
                           						   Price = i.Price
                           						 };
                        result.Add(tmpProduct1);
                    }

                    return result; 
        }

        /// <summary>
        /// Matches the exact name with no Deleted filter, so deleted and live products both come
        /// back as full entities.
        /// </summary>
        public System.Collections.Generic.List<Product> GetDataOrderByProductNameEquals(string tmpCriteria) { 

            ObjectContextExtensions.ClearCache(en);

var tmp = en.Products.AsNoTracking().Where(z => z.Name.Equals(tmpCriteria)).OrderBy(z => z.Name).Distinct().ToList(); 

                    return tmp; 
        }

        /// <summary>
        /// Works like GetDataOrderByProductNameContains, but only products inside the first-100-id
        /// window can match.
        /// </summary>
        public System.Collections.Generic.List<Product> GetDataOrderByProductNameNLContains(bool chkDeleted, string tmpCriteria, bool blnGetComplete) { 
            System.Collections.Generic.List<Product> result = new System.Collections.Generic.List<Product>(); 
            
            ObjectContextExtensions.ClearCache(en);
                
                // Ordering by Id ascending and then taking 100 means that with ids 1 to 150, only
                // products 1 to 100 are searched. A matching product with id 120 never appears.
                // The id list is fed back into the queries below through Contains.
                var query50 = en.Products.AsNoTracking().OrderBy(o => o.Id).Select(o => o.Id).Take(100).ToList();
                
            if (blnGetComplete == false)
            {
                // Unlike the search without the window, this query does not call AsNoTracking.
                var tmp = en.Products.Where(z => query50.Contains(z.Id) && z.Deleted == chkDeleted && z.Name.Contains(tmpCriteria)).Select(z => new { z = z, c = new {  z.Name, z.Id, z.Sku, z.Price } }).Select(x => x.c).Distinct().OrderBy(x => x.Name).ToList(); 
            
                foreach (var i in tmp)
                {
                    Product tmpProduct1 = new Product() { Name = i.Name,
                                                            Id = i.Id,
                                                            Sku = i.Sku,
                                                            Price = i.Price
                                                          };
                    result.Add(tmpProduct1);
                }
            } else {
                result = en.Products.Where(z => query50.Contains(z.Id) && z.Deleted == chkDeleted && z.Name.Contains(tmpCriteria)).Distinct().OrderBy(z => z.Name).ToList(); 
            }
                    
                    return result; 
        }

        /// <summary>
        /// The exact-name counterpart of the windowed search. It always returns trimmed four-field
        /// objects.
        /// </summary>
        public System.Collections.Generic.List<Product> GetDataOrderByProductNameNLEquals(bool chkDeleted, string tmpCriteria) { 
                
                // Builds the same 100-id window as GetDataOrderByProductNameNLContains, recomputed
                // on each call without calling ClearCache first.
                System.Collections.Generic.List<int> query50 = en.Products.OrderBy(o => o.Id).Select(o => o.Id).Take(100).ToList();
                
                var tmp = en.Products.Where(z => query50.Contains(z.Id) && z.Deleted == chkDeleted && z.Name.Equals(tmpCriteria)).OrderBy(z => z.Name).Select(z => new { z = z, c = new {  z.Name, z.Id, z.Sku, z.Price } }).Select(x => x.c).Distinct().ToList();
                    
                    System.Collections.Generic.List<Product> result = new System.Collections.Generic.List<Product>();
                    foreach (var i in tmp)
                    {
                        Product tmpProduct1 = new Product() { Name = i.Name,
                           						   Id = i.Id,
                           						   Sku = i.Sku,
                           						   Price = i.Price
                           						 };
                        result.Add(tmpProduct1);
                    }
                    
                    return result;
        }

        /// <summary>
        /// Searches for a substring of the SKU; for example, "12" matches both "A-120" and "B12".
        /// Results are still ordered by Name, not by SKU.
        /// </summary>
        public System.Collections.Generic.List<Product> GetDataOrderBySku(bool chkDeleted, string tmpCriteria, bool blnGetComplete) { 
            System.Collections.Generic.List<Product> result = new System.Collections.Generic.List<Product>(); 
            
            if (blnGetComplete == false)
            {
                var tmp = en.Products.Where(z => z.Deleted == chkDeleted && z.Sku.Contains(tmpCriteria)).Select(z => new { z = z, c = new {  z.Name, z.Id, z.Sku, z.Price } }).Select(x => x.c).Distinct().OrderBy(x => x.Name).ToList(); 
            
                foreach (var i in tmp)
                {
                    Product tmpProduct1 = new Product() { Name = i.Name,
                                                            Id = i.Id,
                                                            Sku = i.Sku,
                                                            Price = i.Price
                                                          };
                    result.Add(tmpProduct1);
                }
            } else {
                // The full-entity branch applies the same filter and order, with no AsNoTracking.
                result = en.Products.Where(z => z.Deleted == chkDeleted && z.Sku.Contains(tmpCriteria)).Distinct().OrderBy(z => z.Name).ToList(); 
            }
            
            return result; 
            
        }
    }

}
#pragma warning restore 1591
