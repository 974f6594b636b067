/*
 * Reads and writes shop categories, category templates and store mappings through one shared
 * Entity Framework context created with each instance. Query methods filter or order categories by
 * id, name, parent or store and return lists, while the delete and insert methods save at once.
 * Entities returned by GetDataByCatIDForUpdate stay tracked by that same context, so a caller
 * edits them and then calls UpdateCategory on the same instance to save the edits.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using QuaneRex.DAL;
using QuaneRex.DAL.Models;
namespace QuaneRex.DAL.svcCategory
{
    public class Nop_Category
    {

        /// <summary>
        /// Every query and save in this class goes through this context, so tracked entities and
        /// pending changes are shared by all its methods.
        /// </summary>
        nopEntities en = new nopEntities();
        DAL.Category dal = new Category();

        QuaneRex.DAL.Models.Nop_CategoryModel categoryModel = new Models.Nop_CategoryModel();

       

        public List<Category> GetData()
        {

            var x = from o in en.Categories
                    select o;
            List<Category> res = x.ToList();
            return res;
        }

        public List<CategoryTemplate> GetCategoryTemplateData()
        {

            var x = from o in en.CategoryTemplates
                    select o;
            List<CategoryTemplate> res = x.ToList();
            return res;
        }

        public List<Category> GetDataByCatID(int catid)
        {

            var x = en.Categories.Where(o => o.Id == catid);
            List<Category> res = x.ToList();
            return res;
        }

        /// <summary>
        /// Returns a list of at most one category.
        /// </summary>
        public List<Category> GetDataByCatName(string catname)
        {

            // Both sides are trimmed and lowercased, so " Books " matches a stored "books";
            // Take(1) keeps only the first match when names repeat.
            var x = en.Categories.Where(o => o.Name.Trim().ToLower() == catname.Trim().ToLower()).Take(1);
            List<Category> res = x.ToList();
            return res;
        }

        /// <summary>
        /// Same name match as GetDataByCatName, but also limited to children of the given parent.
        /// </summary>
        public List<Category> GetDataByCatNameParentId(string catname,int ParentId)
        {

            var x = en.Categories.Where(o => o.Name.Trim().ToLower() == catname.Trim().ToLower()
            && o.ParentCategoryId== ParentId).Take(1);
            List<Category> res = x.ToList();
            return res;
        }

    /// <summary>
    /// True only when a category with this id exists and has at least one discount; an unknown id
    /// gives false.
    /// </summary>
    public bool DetermineIfCategoryHasDiscountsApplied(int catid)
        {
            bool status = false;
            var x = en.Categories.Where(n=>n.Discounts.Count > 0 && n.Id==catid).ToList();
            if(x.Count>0)
            {
                status = true;
            }
            else
            {
                status = false;
            }

            return status;
        }

        /// <summary>
        /// Returns every category ordered by name, including deleted and unpublished ones, with
        /// ParentCategoryName filled in.
        /// </summary>
        public List<Category> GetDataByActiveOnly()
        {
            var x = from o in en.Categories.OrderBy(z => z.Name)
                    select new
                    {
                        
                        Id = o.Id,
                        CreatedOnUtc = o.CreatedOnUtc,
                        Deleted = o.Deleted,
                        Description = o.Description ,
                        DisplayOrder = o.DisplayOrder ,
                         MetaDescription = o.MetaDescription ,
                          MetaTitle = o.MetaTitle ,
                      Name = o.Name ,
                         MetaKeywords = o.MetaKeywords ,
                           PageSize = o.PageSize ,
                          ParentCategoryId = o.ParentCategoryId ,
                          ParentCategoryName = (en.Categories.Where(n => n.Id == o.ParentCategoryId).Select(n => n.Name).FirstOrDefault()),
                           PictureId = o.PictureId ,
                              PriceRanges = o.PriceRanges ,
                               Published = o.Published ,
                             ShowOnHomePage = o.ShowOnHomePage ,
                              UpdatedOnUtc = o.UpdatedOnUtc

                    };

            var distinctx = x.Distinct();
            List<Category> cate = new List<Category>();
            foreach (var item in distinctx)
            {
                // Builds new Category objects from the projected values, so the results are not
                // tracked by the context.
                Category dal = new Category()
                {
                    Id = item.Id,
                    CreatedOnUtc = item.CreatedOnUtc,
                    Deleted = item.Deleted,
                    Description = item.Description,
                    DisplayOrder = item.DisplayOrder,
                    MetaDescription = item.MetaDescription,
                    MetaTitle = item.MetaTitle,
                    Name = item.Name,
                    MetaKeywords = item.MetaKeywords,
                    PageSize = item.PageSize,
                    ParentCategoryId = item.ParentCategoryId,
                    ParentCategoryName = item.ParentCategoryName,
                    PictureId = item.PictureId,
                    PriceRanges = item.PriceRanges,
                    Published = item.Published,
                    ShowOnHomePage = item.ShowOnHomePage,
                    UpdatedOnUtc = item.UpdatedOnUtc

                };
                cate.Add(dal);
            }
            return cate;
        }


        /// <summary>
        /// Returns the tracked entity, or null when the id is not found; changes made to it are
        /// saved by UpdateCategory.
        /// </summary>
        public Category GetDataByCatIDForUpdate(int catid)
        {

            var x = en.Categories.Where(o => o.Id == catid).SingleOrDefault();
            return x;
        }

        public List<Category> GetDataOrderByName()
        {

            // Only top-level categories, those with ParentCategoryId 0, that are not marked
            // deleted.
            var x = en.Categories.OrderBy(o => o.Name).Where(o=> o.Deleted != true && o.ParentCategoryId == 0);
            List<Category> res = x.ToList();
            return res;
        }

        public List<Category> GetDataNameandId()
        {

            // Only Name and Id are read from the database, so every other property of the returned
            // categories keeps its default value.
            var x = (en.Categories.Where(o =>o.Deleted != true && o.ParentCategoryId == 0).Select(o => new { o.Name ,o.Id})).ToList();
            List<Category> cate = new List<Category>();
            foreach(var item in x){
                Category dal = new Category();
               dal.Id = item.Id;
                dal.Name =item.Name;
                
                cate.Add(dal);
            }
            List<Category> res = cate.ToList();
            return res;
        }


        public List<Category> GetDataByParentID(int catid)
        {

            var x = en.Categories.OrderBy(o => o.Name).Where(o => o.ParentCategoryId == catid);
            List<Category> res = x.ToList();
            return res;
        }
        /// <summary>
        /// Returns the children of a parent that have a store mapping for the given store.
        /// </summary>
        public List<Category> GetMappedDataByParentID(int catid, int storeId)
        {

            var x1 = from o in en.Categories
                     join m in en.StoreMappings on o.Id equals m.EntityId
                     select new { o,m };
            // The EntityName check keeps mappings that belong to categories, since a mapping's
            // EntityId alone does not say which kind of entity it points to; a category with two
            // matching mapping rows appears twice.
            var x = x1.OrderBy(o => o.o.Name).Where(o => o.o.ParentCategoryId == catid &&o.m.StoreId==storeId && o.m.EntityName =="Category").Select(o=>o.o);
            List<Category> res = x.ToList();
            return res;
        }

        /// <summary>
        /// Does nothing when no category has this id.
        /// </summary>
        public void DeleteByCategoryID(int catid)
        {
            var cat = en.Categories.Where(o => o.Id == catid).SingleOrDefault();
          
            if (cat != null)
            {
                en.Categories.Remove(cat);
                en.SaveChanges();
            }
        }
        /// <summary>
        /// Removes every category found under this parent, or nothing when none is found.
        /// </summary>
        public void DeleteByParentCategoryID(int catid)
        {
            var cats = en.Categories.Where(o => o.ParentCategoryId == catid).ToList();

            foreach (var cat in cats)
            {
                en.Categories.Remove(cat);
            }
            en.SaveChanges();
        }
        /// <summary>
        /// Saves whatever the shared context already tracks, such as an entity fetched by
        /// GetDataByCatIDForUpdate and then edited.
        /// </summary>
        public void UpdateCategory(DAL.Category model)
        {
            en.SaveChanges();
        }
        public int InsertCategory(DAL.Category model)
        {
           
            en.Categories.Add(model);
            en.SaveChanges();
            // Read after SaveChanges, so a database-generated key is already set on the model.
            return model.Id;
            
        }
    }
}
