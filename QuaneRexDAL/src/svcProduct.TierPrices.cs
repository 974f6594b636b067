/*
 * Clears, lists, finds, adds and updates catalogue records by querying the sets on en, and every
 * write calls en.SaveChanges at once rather than batching. The customer-role lookup and the
 * tier-price listing feed the import, while the slug lookups read URL records without tracking, so
 * edits to them are not saved by a later SaveChanges.
 */
using System.Collections.Generic;
using System.Linq;
using QuaneRex.DAL;

namespace QuaneRex.DAL
{
    public partial class svcProduct
    {
        public void DeleteAllManufacturer()
        {
            var list = en.Manufacturers.Select(o => o).ToList();
            // Each removal is saved on its own, so one round trip per row, and a failure partway
            // leaves the earlier deletions committed.
            foreach (var o in list)
            {
                en.Manufacturers.Remove(o);
                en.SaveChanges();
            }
        }

        public int GetCustomerRoleIdByCustomerRoleName(string name)
        {
            int result = 0;
            try
            {
                // SingleOrDefault gives 0 when no role matches and throws when two share the name;
                // the empty catch keeps 0, so 0 means missing or ambiguous.
                result = en.CustomerRoles.Where(z => z.Name == name).Select(z => z.Id).SingleOrDefault();
            }
            catch { }
            return result;
        }

        public List<TierPriceImport> GetTierPricesWithProductAndProductVariant()
        {
            // Chained from/DefaultIfEmpty clauses act as left joins: a product with no tier price
            // still yields one row, with Quantity and Price forced to 0, and tier prices of
            // deleted products are filtered out.
            var query = from product in en.Products.DefaultIfEmpty()
					  from tp in en.TierPrices.Where(tp => tp.ProductId == product.Id && tp.Product.Deleted == false).DefaultIfEmpty()
					  from cr in en.CustomerRoles.Where(custrole => custrole.Id == tp.CustomerRoleId).DefaultIfEmpty()

					  select new TierPriceImport {

                                ProcessThis = "'True",
                                ProductId = product.Id,
                                ProductName = product.Name,
                                Sku = product.Sku,
                                Quantity = tp.Quantity == null ? 0 : tp.Quantity,
                                Price = tp.Price == null ? 0 : tp.Price,
                                 CustomerRoleId = cr.Id,
                                 CustomerRoleName = cr.Name
                            };
            var list = query.ToList();
            return list;
        }
        public List<TierPrice> GetTierPricesByProductIdAndQuantity(int pid, int qty, int customerRoleId)
        {
            // Matches on product, quantity and role together; returning a list lets the caller see
            // zero, one or several existing tiers.
            List<TierPrice> TierPricelist = en.TierPrices.Where(tp => tp.Quantity == qty && tp.ProductId == pid && tp.CustomerRoleId == customerRoleId).ToList();
            return TierPricelist;
        }
        public List<TierPrice> GetTierPriceById(int tpid)
        {
            List<TierPrice> lTierPrice = en.TierPrices.Where(tp => tp.Id == tpid).ToList();
            return lTierPrice;
        }

        public void AddTierPrice(TierPrice tp)
        {
            en.TierPrices.Add(tp);
            en.SaveChanges();
        }
        public void UpdateTierPrice(int TierPriceId, decimal Price)
        {
            // The entity is tracked, so setting Price and saving writes just that change.
            TierPrice tp = en.TierPrices.Where(z => z.Id == TierPriceId).SingleOrDefault();
            tp.Price = Price;
            en.SaveChanges();
        }

        public void DeleteAllTierPrices()
        {
            var list = en.TierPrices.Select(o => o).ToList();
            foreach (var o in list)
            {
                en.TierPrices.Remove(o);
                en.SaveChanges();
            }
        }


        public string GetSlugByEntID_EntName_Language(int EntId, int Lang, string EntName)
        {
            string result = "";
            List<UrlRecord> lst = en.UrlRecords.AsNoTracking().Where(z => z.EntityName == EntName && z.LanguageId == Lang && z.EntityId == EntId).ToList();
            if (lst.Count > 0)
            {
                // Each pass overwrites result, so the last returned row wins; with no ORDER BY
                // that row depends on database order, and no match returns "".
                foreach (var item in lst)
                {  result= item.Slug;}
            }
            return result;

        }
        public List<UrlRecord> GetListByEntID_EntName_Language(int EntId, int Lang, string EntName)
        {
            List<UrlRecord> result;
            result = en.UrlRecords.AsNoTracking().Where(z => z.EntityName == EntName && z.LanguageId == Lang && z.EntityId == EntId).ToList();
            return result;
        }

    }
}
