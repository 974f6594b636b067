/*
 * Reads and writes shops, the products, categories and manufacturers assigned to them, and each
 * item's LimitedToStores flag, all through one Entity Framework context. Assignments live in
 * StoreMappings rows keyed by StoreId, EntityId and an EntityName of "Product", "Category" or
 * "Manufacturer". The per-store lists join items to these rows, and the count methods back the
 * duplicate check in InsertStoreMap. Callers delete mappings first and then call
 * UpdateLimitedToStoresFlagByEntityName, which clears an item's flag only once no mapping for it
 * remains in any store.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL.svcStores
{
    public class svcStores
    {
        /// <summary>
        /// One context is shared by every method, so an entity loaded by one method stays tracked
        /// and is saved by the next SaveChanges call; UpdateStore and DeleteStore rely on this when
        /// they use the object that GetStoreById returns.
        /// </summary>
        nopEntities en = new nopEntities();
        public List<Store> GetStores()
        {
            List<Store> lstStores = en.Stores
                .OrderBy(z => z.Name)
                .ToList();
            return lstStores;
        }
        public Store GetStoreById(int Id)
        {
            // Returns null when no shop has this Id.
            Store str = en.Stores
                .Where(z => z.Id == Id)
                .OrderBy(z => z.Name)
                .SingleOrDefault();
            return str;
        }
        public List<Product> GetProductsForStore(int storeId)
        {
            // Inner join of products to mappings on Id equal to EntityId; the EntityName filter is
            // needed because ids are shared across types, so without it a mapping for category 5
            // would also match product 5.
            List<Product> lstProds = en.Products.Join(en.StoreMappings,
             z => z.Id,
             s => s.EntityId,
             (z, s) => new
             {
                 z,
                 s
             })
             .Where(z => z.s.EntityName == "Product" && z.s.StoreId == storeId)
             .OrderBy(z => z.z.Name)
             .Select(z => z.z)
             .ToList();
            return lstProds;
        }
        public List<Manufacturer> GetManufacturersForStore(int storeId)
        {
            List<Manufacturer> lstMans = en.Manufacturers.Join(en.StoreMappings,
             z => z.Id,
             s => s.EntityId,
             (z, s) => new
             {
                 z,
                 s
             })
             .Where(z => z.s.EntityName == "Manufacturer" && z.s.StoreId == storeId)
             .OrderBy(z => z.z.Name)
             .Select(z => z.z)
             .ToList();
            return lstMans;
        }

        /// <summary>
        /// Returns how many mappings tie the product to the shop; callers treat 0 as not assigned.
        /// </summary>
        public int DetermineIfProductInStore(int storeId, int productId)
        {
            int cnt = en.StoreMappings
               .Where(z => z.EntityName == "Product" && z.StoreId == storeId && z.EntityId == productId)
               .Count();
               return cnt;


        }
        public void UpdateStore(Store store)
        {
            // The shop must exist: if GetStoreById returns null, the first assignment throws
            // before anything is saved.
            Store st = GetStoreById(store.Id);
            st.Hosts = store.Hosts;
            st.DisplayOrder = store.DisplayOrder;
            st.Name = store.Name;
            st.SecureUrl = store.SecureUrl;
            st.SslEnabled = store.SslEnabled;
            st.Url = store.Url;
            st.CompanyAddress = store.CompanyAddress;
            st.CompanyName = store.CompanyName;
            st.CompanyPhoneNumber = store.CompanyPhoneNumber;
            st.CompanyVat = store.CompanyVat;
            en.SaveChanges();
        }
        public int InsertStore(Store store)
        {
            en.Stores.Add(store);
            en.SaveChanges();
            // Read after SaveChanges, so the caller gets the key the shop was stored with.
            return store.Id;
        }
        public void DeleteStore(int id)
        {

            // The shop must exist, since the removal needs the loaded entity; mappings that point
            // at this shop are not touched here.
            Store delstore = GetStoreById(id);
            en.Stores.Remove(delstore);
            en.SaveChanges();

        }
        public StoreMapping GetStoreMapById(int storemapId)
        { 
          StoreMapping sm = en.StoreMappings
            .Where(z => z.Id == storemapId)
            .SingleOrDefault();
            return sm;
        }
        public List<Category> GetCategoriesForStoreTopLevelOnly(int storeId)
        {
            // Keeps only categories whose ParentCategoryId is 0, so subcategories mapped to the
            // shop are left out even when they have their own mapping rows.
            List<Category> lstCats = en.Categories.Join(en.StoreMappings,
            z => z.Id,
            s => s.EntityId,
            (z, s) => new
            {
                z,
                s
            })
            .Where(z => z.s.EntityName == "Category" && z.s.StoreId == storeId && z.z.ParentCategoryId == 0)
            .OrderBy(z => z.z.Name)
            .Select(z => z.z)
            .ToList();
            return lstCats;
        }
        public int DetermineIfCategoryInStore(int storeId, int catId)
        {
            int cnt = en.StoreMappings
               .Where(z => z.EntityName == "Category" && z.StoreId == storeId && z.EntityId == catId)
               .Count();
            return cnt;


        }
        public int DetermineIfManufacturerInStore(int storeId, int manId)
        {
            int cnt = en.StoreMappings
               .Where(z => z.EntityName == "Manufacturer" && z.StoreId == storeId && z.EntityId == manId)
               .Count();
            return cnt;


        }
        /// <summary>
        /// Counts mappings for the item across all shops; the flag update uses a result of 0 to
        /// mean the item is no longer assigned anywhere.
        /// </summary>
        public int DetermineIfEntityIdIsMapped(int EntityId,string EntityName)
        {
            int cnt = en.StoreMappings
              .Where(z => z.EntityName == EntityName && z.EntityId == EntityId)
              .Count();
            return cnt;
        }
        public StoreMapping GetStoreMappingByStoreEntityEntityType(int storeId, int entityId, string entitiyName)
        {
            // Returns null when there is no match; InsertStoreMap's duplicate check keeps at most
            // one row per shop, item and type.
            StoreMapping sm = en.StoreMappings
            .Where(z => z.EntityName == entitiyName && z.StoreId == storeId && z.EntityId == entityId)
            .SingleOrDefault();
            return sm;
        }
        /// <summary>
        /// Adds the mapping only when the same shop, item and type pair does not exist yet. It
        /// returns the new row's Id, or 0 when the row was a duplicate or EntityName is not one of
        /// the three exact, case-sensitive names. For example, assigning product 12 to shop 3 twice
        /// returns the new Id the first time and 0 the second.
        /// </summary>
        public int InsertStoreMap(StoreMapping sm)
        {
            int cnt = 0;
            if ((sm.EntityName == "Product") && (DetermineIfProductInStore(sm.StoreId, sm.EntityId) == 0))
            {
                en.StoreMappings.Add(sm);
                en.SaveChanges();
                cnt= sm.Id;
            }
            if ((sm.EntityName == "Category") && (DetermineIfCategoryInStore(sm.StoreId, sm.EntityId) == 0))
            {
                en.StoreMappings.Add(sm);
                en.SaveChanges();
                cnt= sm.Id;
            }
            if ((sm.EntityName == "Manufacturer") && (DetermineIfManufacturerInStore(sm.StoreId, sm.EntityId) == 0))
            {
                en.StoreMappings.Add(sm);
                en.SaveChanges();
                cnt= sm.Id;
            }
            return cnt;
        }
        public void DeleteStoreMapByStoreIdEntityId(int storeId, int entityId, string entitiyName)
        {
            // The mapping must exist; the lookup returns null when it does not.
            StoreMapping sm = GetStoreMappingByStoreEntityEntityType(storeId, entityId, entitiyName);
            en.StoreMappings.Remove(sm);
            en.SaveChanges();


        }
        public void DeleteEntityInAllStores(int EntityId, string EntityName)
        {
            // Here the type name is matched after trimming and lower-casing, so " Product " works,
            // but the stored EntityName is still compared as "Product". Any other name does
            // nothing.
            if (EntityName.ToLower().Trim() == "product")
            {
                List<StoreMapping> lstSMS=en.StoreMappings
                .Where(z => z.EntityName == "Product" && z.EntityId == EntityId)
                .ToList();
                foreach (StoreMapping sm in lstSMS)
                {
                    en.StoreMappings.Remove(sm);
                    // Saves after each removal, so each deleted mapping is committed on its own.
                    en.SaveChanges();
                }
            }
           else if (EntityName.ToLower().Trim() == "category")
            {
                List<StoreMapping> lstSMS = en.StoreMappings
                .Where(z => z.EntityName == "Category" && z.EntityId == EntityId)
                .ToList();
                foreach (StoreMapping sm in lstSMS)
                {
                    en.StoreMappings.Remove(sm);
                    en.SaveChanges();
                }
            }
            else if (EntityName.ToLower().Trim() == "manufacturer")
            {
                List<StoreMapping> lstSMS = en.StoreMappings
                .Where(z => z.EntityName == "Manufacturer" && z.EntityId == EntityId)
                .ToList();
                foreach (StoreMapping sm in lstSMS)
                {
                    en.StoreMappings.Remove(sm);
                    en.SaveChanges();
                }
            }

        }

        /// <summary>
        /// A true value sets the flag unconditionally. A false value clears it only when
        /// DetermineIfEntityIdIsMapped finds no mapping in any shop. For example, if product 7 is
        /// mapped to shops 1 and 2 and the shop 1 mapping is deleted, a call with false leaves the
        /// flag set because one mapping remains; after the shop 2 mapping goes too, the count is 0
        /// and the flag is cleared.
        /// </summary>
        public void UpdateLimitedToStoresFlagByEntityName(string entityName, int entityId, bool blnFlag)
        {
            if (entityName == "Product")
            {
                if (blnFlag == false)
                {
                    if (DetermineIfEntityIdIsMapped(entityId, entityName) == 0)
                    {
                        // The item must exist, otherwise prod is null and setting the flag throws.
                        Product prod = en.Products
                              .Where(z => z.Id == entityId)
                              .SingleOrDefault();
                        prod.LimitedToStores = false;
                        en.SaveChanges();
                    }

                }
                else
                {
                    Product prod = en.Products.Where(z => z.Id == entityId).SingleOrDefault();
                    prod.LimitedToStores = true;
                    en.SaveChanges();
                }
            }
            // Same rule as for products, applied to categories; entityName must match exactly.
            if (entityName == "Category")
            {
                if (blnFlag == false)
                {
                    if (DetermineIfEntityIdIsMapped(entityId, entityName) == 0)
                    {
                        Category cat = en.Categories.Where(z => z.Id == entityId).SingleOrDefault();
                        cat.LimitedToStores = false;
                        en.SaveChanges();
                    }

                }
                else
                {
                    Category cat = en.Categories.Where(z => z.Id == entityId).SingleOrDefault();
                    cat.LimitedToStores = true;
                    en.SaveChanges();
                }
            }
            // Same rule again for manufacturers; any other entityName leaves every flag unchanged.
            if (entityName == "Manufacturer")
            {
                if (blnFlag == false)
                {
                    if (DetermineIfEntityIdIsMapped(entityId, entityName) == 0)
                    {
                        Manufacturer man = en.Manufacturers.Where(z => z.Id == entityId).SingleOrDefault();
                        man.LimitedToStores = false;
                        en.SaveChanges();
                    }

                }
                else
                {
                    Manufacturer man = en.Manufacturers.Where(z => z.Id == entityId).SingleOrDefault();
                    man.LimitedToStores = true;
                    en.SaveChanges();
                }
            }
        }

    }
}
