/*
 * Checks three lookup services against the database: settings read by name and store, the role
 * membership of an administrator already in the database, and store mappings that are inserted,
 * found and deleted. Tests that write rows key them by a unique mark or a random id and delete
 * them in a finally block.
 */
using System;
using System.Linq;
using QuaneRex.DAL;
using QuaneRex.DAL.svcStores;
using Xunit;

namespace QuaneRexDAL.Tests
{
    public class LookupTests
    {
        [Fact]
        public void Setting_is_found_by_name_and_store()
        {
            string name = Store.Mark();
            try
            {
                using (var en = new nopEntities())
                {
                    // Two settings share the name but differ by store, so each query below must
                    // pick by StoreId and not by name alone.
                    en.Settings.AddObject(new Setting { Name = name, Value = "all stores", StoreId = 0 });
                    en.Settings.AddObject(new Setting { Name = name, Value = "store 3", StoreId = 3 });
                    en.SaveChanges();
                }
                var svc = new svcLookup();
                Assert.Equal("store 3", svc.GetSettingsByName(name, 3).Single().Value);
                // Upper-casing the name still finds the row, so the name comparison ignores case;
                // store 4 has no row and yields an empty list, not the store-0 value.
                Assert.Equal("all stores", svc.GetSettingsByName(name.ToUpper(), 0).Single().Value);
                Assert.Empty(svc.GetSettingsByName(name, 4));
            }
            finally
            {
                Store.Remove(en => en.Settings.Where(s => s.Name == name));
            }
        }

        [Fact]
        public void Login_finds_the_sample_administrator_by_email_with_the_administrators_role()
        {
            var svc = new svcCust();
            // Relies on an administrator account already present in the database; nothing is
            // created or removed here.
            var admin = svc.GetCustomerByEmail("Admin@Example.com");
            Assert.NotNull(admin);
            Assert.Equal(1, svc.GetCustomerRoleByCustomerRoleIdandCustomerId(admin.Id, 1));
            Assert.Equal(0, svc.GetCustomerRoleByCustomerRoleIdandCustomerId(admin.Id, 3));
        }

        [Fact]
        public void Store_mapping_is_inserted_once_found_and_deleted()
        {
            int eid = new Random().Next(100000000, 200000000);
            var svc = new svcStores();
            try
            {
                Assert.True(svc.InsertStoreMap(new StoreMapping { EntityId = eid, EntityName = "Product", StoreId = 1 }) > 0);
                // Inserting the same entity id, entity name and store again returns 0 rather than
                // a new id.
                Assert.Equal(0, svc.InsertStoreMap(new StoreMapping { EntityId = eid, EntityName = "Product", StoreId = 1 }));
                Assert.True(new svcStores().DetermineIfProductInStore(1, eid) > 0);
                svc.DeleteStoreMapByStoreIdEntityId(1, eid, "Product");
                Assert.Equal(0, new svcStores().DetermineIfProductInStore(1, eid));
            }
            finally
            {
                Store.Remove(en => en.StoreMappings.Where(m => m.EntityId == eid));
            }
        }
    }
}
