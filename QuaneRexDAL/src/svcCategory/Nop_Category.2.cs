/*
 * Reads, inserts, updates and deletes product categories through one Entity Framework object
 * context that each instance creates and keeps. Query methods filter the Categories set by id,
 * name or parent id and return lists; the update and delete methods commit through the same
 * context. Because that context tracks every entity it loads, an entity fetched by
 * GetDataByCatIDForUpdate can be edited and then saved with UpdateCategory, as long as both calls
 * use the same instance.
 */
namespace QuaneRex.DAL.svcCategory
{
	using System;
	using System.Collections.Generic;
	using System.Linq;
	using System.Data.Entity.Core.Objects;

	/// <summary>
	/// Each instance owns its own context, so entities loaded by one instance are not tracked by
	/// another.
	/// </summary>
	public class Nop_Category   
	{   
		
		//Create Context for accessing entities
        private nopEntities en = new nopEntities();
		Category dal = new Category();
		QuaneRex.DAL.Models.Nop_CategoryModel categoryModel = new QuaneRex.DAL.Models.Nop_CategoryModel();
		
		public List<Category> GetData()
		{   
            var q = (from o in en.Categories
                          select o );
            return q.ToList();
		}
		public List<CategoryTemplate> GetCategoryTemplateData()
		{   
            var q = (from o in en.CategoryTemplates
                     select o );
            return q.ToList();
		}
		public List<Category> GetDataByCatID(int catid)
		{   
            var q = (from o in en.Categories
                          where o.Id == catid
                          select o );
            return q.ToList();
		}
		/// <summary>
		/// Trims and lower-cases both sides, so " Shoes " matches "shoes"; Take(1) returns at most
		/// one match, or an empty list when none matches.
		/// </summary>
		public List<Category> GetDataByCatName(string catname)
		{   
            var q = (from o in en.Categories
                     where o.Name.Trim().ToLower() == catname.Trim().ToLower()
                     select o ).Take(1);
            return q.ToList();
		}
		/// <summary>
		/// Same matching as GetDataByCatName, but only among children of the given parent; two
		/// categories with one name under different parents stay apart.
		/// </summary>
		public List<Category> GetDataByCatNameParentId(string catname,int ParentId)
		{   
            var q = (from o in en.Categories
                     where o.Name.Trim().ToLower() == catname.Trim().ToLower() && o.ParentCategoryId == ParentId
                     select o ).Take(1);
            return q.ToList();
		}
        /// <summary>
        /// Gives true only when the category exists and has at least one discount; an unknown id
        /// gives false.
        /// </summary>
        public bool DetermineIfCategoryHasDiscountsApplied(int catid)
        {
            bool metResult = false;
            //check the db and return a category (with the id supplied) that has discounts applied 
            var q = (from n in en.Categories
                     where n.Discounts.Count > 0 && n.Id == catid
                     select n);
            var catslist = q.ToList();
            
            if (catslist.Count > 0)
            {
                metResult = true;
            }
            else
            {
                metResult = false;
            }
            return metResult;
        }
		public List<Category> GetDataByActiveOnly()
		{   
			// Left-joins each category to its parent so the parent's name can be read;
			// DefaultIfEmpty keeps categories with no matching parent, such as ParentCategoryId 0,
			// and their ParentCategoryName comes back null.
			var q = from o in en.Categories
                     join catch2 in en.Categories on o.ParentCategoryId equals catch2.Id into parents
                     from catch3 in parents.DefaultIfEmpty()
                     orderby o.Name ascending
                     select new
                     {
                         o.Id,
                         o.CreatedOnUtc,
                         o.Deleted,
                         o.Description,
                         o.DisplayOrder,
                         o.MetaDescription,
                         o.MetaKeywords,
                         o.ParentCategoryId,
                         o.MetaTitle,
                         o.Name,
                         o.PageSize,
                         o.PictureId,
                         o.PriceRanges,
                         o.Published,
                         o.ShowOnHomePage,
                         o.UpdatedOnUtc,
                         ParentCategoryName = catch3.Name
                     };
            // Distinct compares every projected field, so a row is dropped only when all of them
            // repeat.
            var q2 = q.Distinct();
            List<Category> x = new List<Category> ();
            foreach(var c in q2)
            {
                // These are new objects built in memory, not entities tracked by the context, so
                // changes made to them are not saved by UpdateCategory.
                Category y = new Category()
				{
					Id = c.Id,  
					CreatedOnUtc =  c.CreatedOnUtc,  
					Deleted =  c.Deleted,  
					Description =  c.Description,  
					DisplayOrder =  c.DisplayOrder,  
					MetaDescription =  c.MetaDescription,  
					MetaTitle =  c.MetaTitle,  
					Name =  c.Name,  
					MetaKeywords =  c.MetaKeywords,  
					PageSize =  c.PageSize,  
					ParentCategoryId =  c.ParentCategoryId,  
					ParentCategoryName = c.ParentCategoryName,
					PictureId =  c.PictureId,  
					PriceRanges =  c.PriceRanges,  
					Published =  c.Published,  
					ShowOnHomePage =  c.ShowOnHomePage,  
					UpdatedOnUtc =  c.UpdatedOnUtc  
                };
                x.Add(y);
            }
             
            return x;
        }
		
		public Category GetDataByCatIDForUpdate(int catid)
		{   
            // SingleOrDefault returns null when no category has this id; the returned entity stays
            // tracked, ready for UpdateCategory.
            Category category = (from o in en.Categories
                                 where o.Id == catid
                                 select o).SingleOrDefault();
            return category;
		}
		public List<Category> GetDataOrderByName()
		{   
			// Keeps only top-level categories (ParentCategoryId 0) that are not marked deleted,
			// sorted by name.
			var q = (from o in en.Categories.OrderBy(o => o.Name)
					 where o.Deleted != true && o.ParentCategoryId == 0
                          select o );
            return q.ToList();
		}
        public List<Category> GetDataByParentID(int catid)
		{   
            var q = (from o in en.Categories.OrderBy(o => o.Name) 
                          where  o.ParentCategoryId == catid
                          select o );
            return q.ToList();
		}
		/// <summary>
		/// Does nothing when the id is not found; otherwise removes the row and saves at once.
		/// </summary>
		public void DeleteByCategoryID(int catid)
		{   
			//create category to Delete
            Category cat = (from o in en.Categories
                          where o.Id == catid
                          select o ).SingleOrDefault();
            if (cat != null)
            {
                en.DeleteObject(cat);
                en.SaveChanges();
            }
		}
        /// <summary>
        /// Removes every category whose parent id matches the one supplied.
        /// </summary>
        public void DeleteByParentCategoryID(int catid)
		{   
			//create category to Delete
            List<Category> cats = (from o in en.Categories
                          where o.ParentCategoryId == catid
                          select o ).ToList();
            // Only direct children are removed, and all of them in a single SaveChanges; when
            // there are none, nothing is saved.
            if (cats.Count > 0)
            {
                foreach (Category cat in cats)
                {
                    en.DeleteObject(cat);
                }
                en.SaveChanges();
            }
		}

		/// <summary>
		/// Commits every change the shared context is tracking, such as edits to an entity obtained
		/// from GetDataByCatIDForUpdate.
		/// </summary>
		public void UpdateCategory(Category model)
		{//update the database 
			en.SaveChanges();		
		}
		public int InsertCategory (Category model)
		{
			//insert into the database and return the new id
			en.Categories.AddObject(model);
			en.SaveChanges();
			// Read after SaveChanges so the Id holds the key assigned when the row was saved.
			return model.Id;
		}
		

	}
}
