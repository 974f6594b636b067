/*
 * Gives the admin tool one object for reading, inserting, updating and deleting category records,
 * with every call handed straight to a single Nop_Category object held in a field. No method adds
 * filtering, checks or caching of its own, so results, ordering and failures are exactly those of
 * the data layer. Only InsertCategory does any work here, building a new QuaneRex.DAL.Category
 * from loose arguments before passing it on.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.BAL
{
    public class Categories
    {
        /// <summary>
        /// Created once with each Categories instance and reused by every method, so all calls made
        /// through one instance go through the same data layer object.
        /// </summary>
        private QuaneRex.DAL.svcCategory.Nop_Category Nop_Category = new QuaneRex.DAL.svcCategory.Nop_Category();

        public System.Collections.Generic.List<QuaneRex.DAL.Category> GetData()
        {
            System.Collections.Generic.List<QuaneRex.DAL.Category> categories = Nop_Category.GetData();
            return categories;
        }

        public System.Collections.Generic.List<QuaneRex.DAL.Category> GetDataOrderByName()
        {
            System.Collections.Generic.List<QuaneRex.DAL.Category> categories = Nop_Category.GetDataOrderByName();
            return categories;
        }

        public System.Collections.Generic.List<QuaneRex.DAL.Category> GetDataNameandID()
        {
            System.Collections.Generic.List<QuaneRex.DAL.Category> categories = Nop_Category.GetDataNameandId();
            return categories;
        }

        /// <summary>
        /// catid is passed on as a parent category ID; this method does no sorting, so any order in
        /// the list is the data layer's.
        /// </summary>
        public System.Collections.Generic.List<QuaneRex.DAL.Category> GetDataOrderByParentID(int catid)
        {
            System.Collections.Generic.List<QuaneRex.DAL.Category> categories = Nop_Category.GetDataByParentID(catid);
            return categories;
        }

        public System.Collections.Generic.List<QuaneRex.DAL.Category> GetMappedDataOrderByParentID(int catid, int storeId)
        {
            System.Collections.Generic.List<QuaneRex.DAL.Category> categories = Nop_Category.GetMappedDataByParentID(catid, storeId);
            return categories;
        }

        public System.Collections.Generic.List<QuaneRex.DAL.Category> GetDataOrderByCatID(int catid)
        {
            System.Collections.Generic.List<QuaneRex.DAL.Category> categories = Nop_Category.GetDataByCatID(catid);
            return categories;
        }

        public System.Collections.Generic.List<QuaneRex.DAL.Category> GetDataOrderByActiveOnly()
        {
            System.Collections.Generic.List<QuaneRex.DAL.Category> categories = Nop_Category.GetDataByActiveOnly();
            return categories;
        }

        /// <summary>
        /// Returns one Category rather than a list; that single object is the form UpdateCategory
        /// takes back.
        /// </summary>
        public QuaneRex.DAL.Category GetDataByCatIDForUpdate(int catid)
        {
            QuaneRex.DAL.Category category = Nop_Category.GetDataByCatIDForUpdate(catid);
            return category;
        }

        public void DeleteByCategoryID(int catid)
        {
            Nop_Category.DeleteByCategoryID(catid);
        }

        /// <summary>
        /// catid here is a parent category ID, and which rows are removed is decided entirely by
        /// the data layer's DeleteByParentCategoryID.
        /// </summary>
        public void DeleteByParentCategoryID(int catid)
        {
            Nop_Category.DeleteByParentCategoryID(catid);
        }

        public void UpdateCategory(QuaneRex.DAL.Category model)
        {
            Nop_Category.UpdateCategory(model);
        }

        public int InsertCategory(string Name,
                                                  bool ShowOnHomePage,
                                                  string Description,
                                                  int TemplateID,
                                                  string MetaKeywords,
                                                  string MetaDescription,
                                                  string MetaTitle,
                                                  string SEName,
                                                  int ParentCategoryID,
                                                  int PictureID,
                                                  int PageSize,
                                                  string PriceRanges,
                                                  bool Published,
                                                  bool Deleted,
                                                  int DisplayOrder,
                                                  DateTime CreatedOn,
                                                  DateTime UpdatedOn)
        {
            // A fresh Category is filled field by field from the arguments of matching name, with
            // CreatedOn and UpdatedOn stored in the Utc properties as given, with no conversion.
            QuaneRex.DAL.Category category = new QuaneRex.DAL.Category();
            category.CreatedOnUtc = CreatedOn;
            category.Deleted = Deleted;
            category.Description = Description;
            category.DisplayOrder = DisplayOrder;
            category.MetaDescription = MetaDescription;
            category.MetaKeywords = MetaKeywords;
            category.MetaTitle = MetaTitle;
            category.Name = Name;
            category.CategoryTemplateId = TemplateID;
            category.PageSize = PageSize;
            category.ParentCategoryId = ParentCategoryID;
            category.PictureId = PictureID;
            category.PriceRanges = PriceRanges;
            category.Published = Published;
            category.ShowOnHomePage = ShowOnHomePage;
            category.UpdatedOnUtc = UpdatedOn;
            Nop_Category.InsertCategory(category);
            // The Id is read back from the same object after the insert call, so the caller gets
            // whatever value the data layer left in it.
            return category.Id;
        }
    }
}
