/*
 * Reads and updates lookup data (downloads, tax categories, settings, product templates and
 * manufacturers) through one nopEntities context that is created with the svcLookup object and
 * shared by every method. Each read runs its query and materializes it with ToList, so callers get
 * in-memory lists rather than deferred queries. Updates load the stored row by id, copy fields
 * onto it and call SaveChanges on the same context, so entities loaded by earlier reads stay
 * tracked across calls.
 */
using System.Collections.Generic;
using System.Linq;
using System.Linq.Expressions;
using System.Data.Entity.Core.Objects;

namespace QuaneRex.DAL
{
    public class svcLookup
    {
        private nopEntities en = new nopEntities();

        public List<Download> GetDownloadData()
        {
            var query = from o in en.Downloads
                        select o;
            return query.ToList();
        }

        /// <summary>
        /// Returns a list rather than one item: the list is empty when no download has that id.
        /// </summary>
        public List<Download> GetDownloadDataByID(int did)
        {
            var query = from o in en.Downloads
                        where o.Id == did
                        select o;
            return query.ToList();
        }

        public List<TaxCategory> GetTaxCategory()
        {
            var query = from o in en.TaxCategories
                        select o;
            return query.ToList();
        }

        public List<Setting> GetSettingsAll()
        {
            var query = from o in en.Settings
                        select o;
            return query.ToList();
        }


        /// <summary>
        /// The row is found by the value parameter, not by model.Id; only Name and Value are copied
        /// from model.
        /// </summary>
        public void UpdateSettings(Setting model, int value)
        {
            Setting edit;
            edit = en.Settings.Where(o => o.Id == value).SingleOrDefault();
            edit.Name = model.Name;
            edit.Value = model.Value;
            en.SaveChanges();
        }

        public List<ProductTemplate> GetProductTemplateAll()
        {
            var query = from o in en.ProductTemplates
                        select o;
            return query.ToList();
        }

        public List<Manufacturer> GetManufacturerAll()
        {
            // The context outlives a single call, and by default a query does not overwrite
            // entities it already tracks; Refresh reloads manufacturers from the database, while
            // ClientWins keeps any unsaved local changes to them.
            en.Refresh(RefreshMode.ClientWins, en.Manufacturers);
            var query = from o in en.Manufacturers
                        select o;
            return query.ToList();
        }

        public List<ManufacturerTemplate> GetManufacturerTemplateAll()
        {
            en.Refresh(RefreshMode.ClientWins, en.ManufacturerTemplates);
            var query = from o in en.ManufacturerTemplates
                        select o;
            return query.ToList();
        }

        public List<Manufacturer> GetManufacturerActiveOnly()
        {
            en.Refresh(RefreshMode.ClientWins, en.Manufacturers);
            // Active here means not marked Deleted; Published is not checked.
            var query = from o in en.Manufacturers
                        where o.Deleted == false
                        select o;
            return query.ToList();
        }

        public void UpdateManufacturer(List<Manufacturer> model)
        {
            Manufacturer edit;
            foreach (Manufacturer _manufacturer in model)
            {
                // Each manufacturer is saved on its own, so earlier items stay saved if a later
                // one fails; Id is used only to find the row.
                edit = en.Manufacturers.Where(o => o.Id == _manufacturer.Id).SingleOrDefault();
                edit.CreatedOnUtc = _manufacturer.CreatedOnUtc;
                edit.Deleted = _manufacturer.Deleted;
                edit.Description = _manufacturer.Description;
                edit.DisplayOrder = _manufacturer.DisplayOrder;
                edit.MetaDescription = _manufacturer.MetaDescription;
                edit.MetaKeywords = _manufacturer.MetaKeywords;
                edit.MetaTitle = _manufacturer.MetaTitle;
                edit.Name = _manufacturer.Name;
                edit.PageSize = _manufacturer.PageSize;
                edit.PictureId = _manufacturer.PictureId;
                edit.PriceRanges = _manufacturer.PriceRanges;
                edit.Published = _manufacturer.Published;
                // Current date and time, in UTC.
                edit.UpdatedOnUtc = System.DateTime.UtcNow;
                en.SaveChanges();
            }
        }

        public void InsertManufacturer(Manufacturer face)
        {
            // A name that is empty or only whitespace makes the call add nothing.
            if (face.Name.Trim() != "")
            {
                en.Manufacturers.AddObject(face);
                en.SaveChanges();
            }
        }

        public void DeleteManufacturer(int id)
        {
            // No match with that id leaves the database unchanged.
            List<Manufacturer> query = en.Manufacturers.Where(o => o.Id == id).ToList();
            foreach (Manufacturer p in query)
            {
                en.DeleteObject(p);
                en.SaveChanges();
            }
        }
    }
}
