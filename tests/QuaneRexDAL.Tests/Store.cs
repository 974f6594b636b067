using System;
using System.Linq;
using QuaneRex.DAL;

namespace QuaneRexDAL.Tests
{
    /// <summary>Rows the tests insert carry this mark, and are removed again.</summary>
    static class Store
    {
        public static string Mark() { return "qxtest-" + Guid.NewGuid().ToString("N").Substring(0, 10); }

        public static Product NewProduct(string sku, string name)
        {
            return new Product { Name = name, Sku = sku, Price = 12.5m, Published = true,
                CreatedOnUtc = DateTime.UtcNow, UpdatedOnUtc = DateTime.UtcNow };
        }

        /// <summary>Removes what the tests left behind, through a context of its own.</summary>
        public static void Remove<T>(Func<nopEntities, IQueryable<T>> rows) where T : class
        {
            using (var en = new nopEntities())
            {
                var set = en.CreateObjectSet<T>();
                foreach (var r in rows(en).ToList()) set.DeleteObject(r);
                en.SaveChanges();
            }
        }
    }
}
