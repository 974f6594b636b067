/*
 * Reads, inserts, updates and deletes Manufacturer rows through one nopEntities context kept for
 * the life of each svcManufacturer, and flattens them into ManufacturerImport records for export.
 * Every method shares that context. An entity fetched with a ForUpdate getter therefore stays
 * tracked, and changing its properties and then calling UpdateManufacturer on the same instance is
 * what saves the edit. List getters materialize with ToList, while the ForUpdate getters return
 * one entity or null.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using QuaneRex.DAL.Models;
using System.Xml.Serialization;

namespace QuaneRex.DAL
{ 
	public class svcManufacturer
	{
        private nopEntities en = new nopEntities();
        private Category dal = new Category();
        private Nop_CategoryModel categoryModel = new Nop_CategoryModel();

        public List<Manufacturer> GetData()
        {
            var rtn = from o in en.Manufacturers
                      select o;

            return rtn.ToList();
        }
        /// <summary>
        /// Copies each manufacturer field by field into a new ManufacturerImport, with ProcessThis
        /// set to the same fixed text on every row; an empty table gives an empty list.
        /// </summary>
        public List<ManufacturerImport> GetDataForExport()
        {

            var rtn = from o in en.Manufacturers
                      select o;

            var data = rtn.ToList();

            List<ManufacturerImport> newdata = new List<ManufacturerImport>();

            foreach (var item in data)
            {
                ManufacturerImport a = new ManufacturerImport()
                                           {
                                               ProcessThis = "'True",
                                               Name = item.Name,
                                               AllowCustomersToSelectPageSize =
                                                   item.AllowCustomersToSelectPageSize,
                                               CreatedOnUtc = item.CreatedOnUtc,
                                               Deleted = item.Deleted,
                                               Description = item.Description,
                                               DisplayOrder = item.DisplayOrder,
                                               ManufacturerTemplateId = item.ManufacturerTemplateId,
                                               MetaDescription = item.MetaDescription,
                                               MetaKeywords = item.MetaKeywords,
                                               MetaTitle = item.MetaTitle,
                                               PageSize = item.PageSize,
                                               PageSizeOptions = item.PageSizeOptions,
                                               PriceRanges = item.PriceRanges,
                                               Published = item.Published
                                           };

                newdata.Add(a);
            }
            return newdata;
        }

        public List<Manufacturer> GetDataByManID(int manid)
        {
            var rtn = from o in en.Manufacturers
                      where o.Id == manid
                      select o;

            return rtn.ToList();
        }
        /// <summary>
        /// Exact name match that returns every hit, so duplicate names all appear and no match
        /// gives an empty list.
        /// </summary>
        public List<Manufacturer> GetDataByManName(string manName)
        {
            var rtn = from o in en.Manufacturers
                      where o.Name == manName
                      select o;

            return rtn.ToList();
        }

        public Manufacturer GetDataByManIDForUpdate(int manid)
        {
            // SingleOrDefault gives null when no row matches and throws InvalidOperationException
            // if more than one does.
            var rtn = (from o in en.Manufacturers
                      where o.Id == manid
                      select o).SingleOrDefault();

            return rtn;
        }
        public Manufacturer GetDataByManNameForUpdate(string manName)
        {
            // Unlike GetDataByManName, two manufacturers sharing a name make this throw instead of
            // returning both.
            var rtn = (from o in en.Manufacturers
                      where o.Name == manName
                      select o).SingleOrDefault();

            return rtn;
        }




        public void DeleteByManufacturerID(int manid)
        {
           Manufacturer item = (from o in en.Manufacturers
                       where o.Id == manid
                       select o).SingleOrDefault();

           // A missing id does nothing: no delete is queued and SaveChanges isn't called.
           if (item != null)
            { en.DeleteObject(item); en.SaveChanges(); }
        }

        /// <summary>
        /// model isn't read here; SaveChanges writes whatever the shared context is tracking, so
        /// edits are saved only if model came from this instance's context.
        /// </summary>
        public void UpdateManufacturer(Manufacturer model)
        {
            en.SaveChanges();
        }

        public Int32 InsertManufacturer(Manufacturer model)
        {
            en.Manufacturers.AddObject(model);
            en.SaveChanges();
            // Id is read after SaveChanges, so a key the store assigns during the insert is what
            // the caller receives.
            return model.Id;
        }
	}
}
