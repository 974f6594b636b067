/*
 * Writes and clears specification attribute data through one nopEntities context held for the life
 * of the instance. The two Load methods each insert a single row and save at once, so the new Id
 * can be returned. LoadSpecificationDetails finds its parent group by name, so that group has to
 * be saved first. The Delete methods remove every row of one set and save after each deletion.
 */
using System.Linq;


namespace QuaneRex.DAL
{
    public class svcSpecifications
    {
        /// <summary>
        /// All methods share this context, so entities tracked by one call stay tracked for later
        /// calls on the same instance.
        /// </summary>
        private nopEntities en = new nopEntities();
        private SpecificationAttribute spec = new SpecificationAttribute();
        /// <summary>
        /// Saving Specification (names)
        /// </summary>
        /// <param name="name">Specification attribute group</param>
        /// <param name="Displayorder">Specification attribute group index</param>
        public int LoadSpecifications(string name, int Displayorder)
        {
            var spec_inserted = new SpecificationAttribute();
            spec_inserted.Name = name;
            spec_inserted.DisplayOrder = Displayorder;
            en.SpecificationAttributes.AddObject(spec_inserted);
            // Saving before Id is read means the key is taken after the insert has run.
            en.SaveChanges();

            return spec_inserted.Id;
        }

        /// <summary>
        /// Saving specification attribute
        /// </summary>
        /// <param name="specName">Specification name</param>
        /// <param name="specDetail">Specification attribute</param>
        /// <param name="Displayorder">Specification attribute group index</param>
        public int LoadSpecificationDetails(string specName, string specDetail, int Displayorder)
        {
            
            var entity = new SpecificationAttributeOption();

            // The first group whose Name equals specName is used. If none matches, FirstOrDefault
            // yields 0 and the option is given SpecificationAttributeId 0.
            entity.SpecificationAttributeId = en.SpecificationAttributes.Where(z => z.Name == specName).Select(z=> z.Id).FirstOrDefault();
            entity.Name = specDetail;
            entity.DisplayOrder = Displayorder;
            en.SpecificationAttributeOptions.AddObject(entity);
            en.SaveChanges();
            return entity.Id;
            
        }


        /// <summary>
        /// Delete all specification attribute for auto updates
        /// </summary>
        public void DeleteAllSpecificationAttributes()
        {
            // ToList loads every row before the loop, so deletions do not change the sequence
            // being enumerated.
            var results = en.SpecificationAttributes.Select(o => o).ToList();
            if (results != null)
            {
                foreach (var item in results)
                {
                    // This finds, by Id in the in-memory list, the same entity as item.
                    var result = results.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.DeleteObject(result);
                    // Each deletion is saved on its own, so if one fails, the deletions before it
                    // stay committed.
                    en.SaveChanges();
                }
            }
        }

        /// <summary>
        /// Delete all specification attribute options for auto updates
        /// </summary>
        public void DeleteAllSpecificationAttributeOptions()
        {
            // Same load-all, delete-and-save-each pattern, applied to the options.
            var results = en.SpecificationAttributeOptions.Select(o => o).ToList();
            if (results != null)
            {
                foreach (var item in results)
                {
                    var result = results.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.DeleteObject(result);
                    en.SaveChanges();
                }
            }
        }

        /// <summary>
        /// Delete specification attributes mapping for auto updates
        /// </summary>
        public void DeleteAllProduct_SpecificationAttribute_Mapping()
        {
            // Same pattern, applied to the product mapping rows.
            var results = en.Product_SpecificationAttribute_Mapping.Select(o => o).ToList();
            if (results != null)
            {
                foreach (var item in results)
                {
                    var result = results.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.DeleteObject(result);
                    en.SaveChanges();
                }
            }
        }

    }
}
