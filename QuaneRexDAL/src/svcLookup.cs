/*
 * Reads the shop's lookup tables and writes changes to settings and manufacturers, all through one
 * nopEntities context that each svcLookup object creates and keeps. Every read builds a LINQ query
 * and calls ToList, so the database is queried when the method runs and the caller gets a filled
 * list. The entities it loads stay tracked by that shared context. Updates look up the stored row
 * by Id, copy values onto it and call SaveChanges, which also writes any other pending changes
 * held by the same context.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public class svcLookup
    {
        /// <summary>
        /// The context lives as long as this object, so every method here shares its tracked
        /// entities, and one SaveChanges commits changes made through any of them.
        /// </summary>
        nopEntities en = new nopEntities();

        public List<Download> GetDownloadData()
        {
           

            var data = from o in en.Downloads
                       select o;

            List<Download> returndata = data.ToList();
            return returndata;
        }

        /// <summary>
        /// Returns a list rather than one object: it is empty when no download has that Id.
        /// </summary>
        public List<Download> GetDownloadDataByID(int did)
        {
            var data = from o in en.Downloads
                       where o.Id == did
                       select o;

            List<Download> returndata = data.ToList();
            return returndata;
        }


        public List<TaxCategory> GetTaxCategory()
        {
            


            var data = from o in en.TaxCategories
                       select o;

            List<TaxCategory> returndata = data.ToList();
            return returndata;
        }


        public List<Setting> GetSettingsAll()
        {
            var data = from o in en.Settings
                       select o;

            List<Setting> returndata = data.ToList();
            return returndata;
        }
        /// <summary>
        /// Both the name and the store must match, so a setting stored for StoreId 0 is not
        /// returned when storeId is 3.
        /// </summary>
        public List<Setting> GetSettingsByName(string n, int storeId)
        {
            var data = from o in en.Settings
                       where o.Name == n && o.StoreId == storeId
                       select o;

            List<Setting> returndata = data.ToList();
            return returndata;
        }

        public List<Setting> GetSettingsByName(string n)
        {
            // Exact match on Name; the list can hold several settings with the same name.
            var query = from o in en.Settings
                        where o.Name == n
                        select o;
            return query.ToList();
        }

        /// <summary>
        /// value is the Id of the row to change, not a setting value. Only Name and Value are
        /// copied from model, so model's own Id and StoreId play no part. SingleOrDefault throws if
        /// more than one row has that Id.
        /// </summary>
        public void UpdateSettings(Setting model, int value)
        {
            var ModelToUpdate = (from o in en.Settings
                                 where o.Id == value
                                 select o).SingleOrDefault();

            ModelToUpdate.Name = model.Name;
            ModelToUpdate.Value = model.Value;

            // Commits every pending change on the shared context, not only this setting.
            en.SaveChanges();


        }

        public List<ProductTemplate> GetProductTemplateAll()
        {
            var data = from o in en.ProductTemplates
                       select o;

            List<ProductTemplate> returndata = data.ToList();
            return returndata;
        }

        public List<Manufacturer> GetManufacturerAll()
        {
            var data = from o in en.Manufacturers.AsNoTracking()
                       select o;

            List<Manufacturer> returndata = data.ToList();
            return returndata;
        }
        
        public List<ManufacturerTemplate> GetManufacturerTemplateAll()
        {
            var data = from o in en.ManufacturerTemplates
                       select o;

            List<ManufacturerTemplate> returndata = data.ToList();
            return returndata;
        }



        /// <summary>
        /// Keeps only rows whose Deleted flag is false, while GetManufacturerAll also returns the
        /// flagged rows.
        /// </summary>
        public List<Manufacturer> GetManufacturerActiveOnly()
        {
            var data = from o in en.Manufacturers
                       where o.Deleted == false
                       select o;

            List<Manufacturer> returndata = data.ToList();
            return returndata;
        }


        /// <summary>
        /// Each incoming manufacturer is matched to its stored row by Id and the listed fields are
        /// copied onto it; any field not listed keeps its stored value.
        /// </summary>
        public void UpdateManufacturer(List<Manufacturer> model)
        {

            Manufacturer ModelToUpdate;

            foreach (Manufacturer f in model)
            {


                ModelToUpdate = (from o in en.Manufacturers
                                 where o.Id == f.Id
                                 select o).SingleOrDefault();
                ModelToUpdate.CreatedOnUtc = f.CreatedOnUtc;
                ModelToUpdate.Deleted = f.Deleted;
                ModelToUpdate.Description = f.Description;
                ModelToUpdate.DisplayOrder = f.DisplayOrder;
                ModelToUpdate.MetaDescription = f.MetaDescription;
                ModelToUpdate.MetaKeywords = f.MetaKeywords;
                ModelToUpdate.MetaTitle = f.MetaTitle;
                ModelToUpdate.Name = f.Name;
                ModelToUpdate.PageSize = f.PageSize;
                ModelToUpdate.PictureId = f.PictureId;
                ModelToUpdate.PriceRanges = f.PriceRanges;
                ModelToUpdate.Published = f.Published;
                // DateTime.UtcNow gives the current date and time in UTC.
                ModelToUpdate.UpdatedOnUtc = DateTime.UtcNow;



                // Saving inside the loop commits each manufacturer on its own, so an exception on
                // a later item leaves the earlier ones already written.
                en.SaveChanges();

            }




        }
        public void InsertManufacturer(Manufacturer face)
        {

            // A name that is empty or only whitespace is skipped silently, and nothing is added.
            if (face.Name.Trim() != "")
            {
                en.Manufacturers.Add(face);
                en.SaveChanges();
            }
        }

        /// <summary>
        /// Removes the row outright rather than setting Deleted; if no row has that id, nothing
        /// happens.
        /// </summary>
        public void DeleteManufacturer(int id)
        {


            List<Manufacturer> data =
                     (from o in en.Manufacturers
                      where o.Id == id
                      select o).ToList();

            foreach (Manufacturer f in data)
            {
                en.Manufacturers.Remove(f);
                en.SaveChanges();
            }

        }

        public List<Warehouse> GetWarehouseAll()
        {

            // OrderBy on the query sorts in the database before ToList brings the rows back.
            var data = (from z in en.Warehouses
                        select z
                        ).OrderBy(v => v.Name).ToList();
            return data;
        }


        public List<Vendor> GetVendorAll()
        {

            var data = (from z in en.Vendors
                        select z
                        ).OrderBy(v => v.Name).ToList();
            return data;
        }

        public List<DeliveryDate> GetDeliveryDatesAll()
        {

            // Sorts by DisplayOrder and breaks ties by Name, so two dates with DisplayOrder 1 come
            // out in alphabetical order.
            var data = (from z in en.DeliveryDates
                        select z
                        ).OrderBy(v => v.DisplayOrder).ThenBy(v => v.Name).ToList();
            return data;
        }



        public List<MeasureWeight> GetMeasureWeights()
        {

            var data = (from z in en.MeasureWeights
                        select z
                        ).OrderBy(v => v.DisplayOrder).ThenBy(v => v.Name).ToList();
            return data;
        }


    }
}
