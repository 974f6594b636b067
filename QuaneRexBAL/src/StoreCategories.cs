/*
 * Forwards store-scoped category questions to one shared svcStores object: a store's top-level
 * categories, and an int answer on whether a category is in a store, returned as the data layer
 * gives it.
 */
using System.Collections.Generic;

namespace QuaneRex.BAL
{
    public class StoreCategories
    {
        private QuaneRex.DAL.svcStores.svcStores svcStores = new QuaneRex.DAL.svcStores.svcStores();

        public List<QuaneRex.DAL.Category> GetCategoriesForStoreTopLevelOnly(int storeId)
        {
            List<QuaneRex.DAL.Category> categories = svcStores.GetCategoriesForStoreTopLevelOnly(storeId);
            return categories;
        }

        public int DetermineIfCategoryInStore(int storeId, int catId)
        {
            int value = svcStores.DetermineIfCategoryInStore(storeId, catId);
            return value;
        }
    }
}
