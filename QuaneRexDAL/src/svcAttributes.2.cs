/*
 * Reads and writes product attributes, the mappings that attach an attribute to a product variant,
 * the values stored under each mapping and a variant's attribute combinations, all through one
 * nopEntities context held by the instance. Inserts add an entity, save at once and return its Id;
 * deletes load the matching rows into a list and then remove and save them one at a time. The
 * second half compares attribute selections written as XML: FindProductVariantAttributeCombination
 * passes each stored combination's XML, along with the given XML, to AreProductAttributesEqual.
 * That method builds on ParseProductVariantAttributeIds, ParseProductVariantAttributes (one
 * mapping query per ID through GetProductVariantAttributeById) and ParseValues. Because the
 * context is shared, entities loaded by one call stay tracked for later calls on the same
 * instance.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml;

namespace QuaneRex.DAL
{
    /// <summary>
    /// Every method works on the single context below, so a failed SaveChanges leaves its pending
    /// changes in that context for the next save on the same instance.
    /// </summary>
    public class svcAttributes
    {
        /// <summary>
        /// Shared by all queries and saves in the class; entities it returns remain attached to it.
        /// </summary>
        private nopEntities en = new nopEntities();
        ProductAttribute attr = new ProductAttribute();

        /// <summary>
        /// Creates an attribute from a name and description and returns its Id.
        /// </summary>
        public int LoadAttributes(string name, string desc)
        {
            ProductAttribute pa = new ProductAttribute()
            {
                Description = desc,
                Name = name,
            };
            en.ProductAttributes.AddObject(pa);
            en.SaveChanges();

            // Read only after SaveChanges, which is when the context fills in a key the store
            // generates.
            return pa.Id;
        }

        public void DeleteAllProductAttributes()
        {
            // ToList runs the query once, so the loop below walks an in-memory snapshot rather
            // than a live query.
            var tmpModel = (from o in en.ProductAttributes select o).ToList();

            if (tmpModel != null)
            {
                foreach (var item in tmpModel)
                {
                    // Looks the item up again in the same in-memory list by Id, not in the store,
                    // so it yields the same entity as item.
                    var tmpobj = tmpModel.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.DeleteObject(tmpobj);
                    // Saving inside the loop sends one delete per row, so an exception midway
                    // leaves the earlier rows already removed.
                    en.SaveChanges();
                }
            }
        }

        public void DeleteAllProductVariantAttributeValues()
        {
            var tmpModel = (from o in en.ProductVariantAttributeValues select o).ToList();

            if (tmpModel != null)
            {
                foreach (var item in tmpModel)
                {
                    var tmpobj = tmpModel.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.DeleteObject(tmpobj);
                    en.SaveChanges();
                }
            }
        }

        /// <summary>
        /// Values link to a mapping through ProductVariantAttributeId, so the join finds the values
        /// of every mapping of the given variant whose Name matches tmpname exactly.
        /// </summary>
        public void DeleteProductVariantAttributeValuesByProductVariantIdandName(int tmpPVId, string tmpname)
        {
            var tmpModel = (from o in en.ProductVariantAttributeValues
                            join pvavmap in en.ProductVariant_ProductAttribute_Mapping on o.ProductVariantAttributeId equals pvavmap.Id
                            where pvavmap.ProductVariantId == tmpPVId
                            && o.Name == tmpname
                            select o).ToList();

            if (tmpModel != null)
            {
                foreach (var item in tmpModel)
                {
                    var tmpobj = tmpModel.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.DeleteObject(tmpobj);
                    en.SaveChanges();
                }
            }
        }

        /// <summary>
        /// Removes all values under one mapping, saving after each row.
        /// </summary>
        public void DeleteProductVariantAttributeValuesByProductVariantAttributeId(int tmpPVAId)
        {
            var tmpModel = (from o in en.ProductVariantAttributeValues
                            where o.ProductVariantAttributeId == tmpPVAId
                            select o).ToList();

            if (tmpModel != null)
            {
                foreach (var item in tmpModel)
                {
                    var tmpobj = tmpModel.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.DeleteObject(tmpobj);
                    en.SaveChanges();
                }
            }
        }

        /// <summary>
        /// Removes every variant-to-attribute mapping row, one save per row.
        /// </summary>
        public void DeleteAllProductVariant_ProductAttribute_Mapping()
        {
            var tmpModel = (from o in en.ProductVariant_ProductAttribute_Mapping select o).ToList();

            if (tmpModel != null)
            {
                foreach (var item in tmpModel)
                {
                    var tmpobj = tmpModel.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.DeleteObject(tmpobj);
                    en.SaveChanges();
                }
            }
        }
        /// <summary>
        /// The Id filter matches at most the one row with that key.
        /// </summary>
        public void DeleteProductVariant_ProductAttribute_MappingById(int tmpId)
        {
            var tmpModel = (from o in en.ProductVariant_ProductAttribute_Mapping
                            where o.Id == tmpId
                            select o).ToList();

            if (tmpModel != null)
            {
                foreach (var item in tmpModel)
                {
                    var tmpobj = tmpModel.Where(i => i.Id == item.Id).SingleOrDefault();
                    // Deletes through the entity set rather than the context; both only mark the
                    // entity, and SaveChanges performs the delete.
                    en.ProductVariant_ProductAttribute_Mapping.DeleteObject(tmpobj);
                    en.SaveChanges();
                }
            }
        }
        /// <summary>
        /// Removes every mapping that ties this variant to this attribute, whatever its Id.
        /// </summary>
        public void DeleteProductVariant_ProductAttribute_MappingByProductVariantId_ProductAttributeId(int ProductVariantId, int ProductAttributeId)
        {
            var tmpModel = en.ProductVariant_ProductAttribute_Mapping.Where(o => o.ProductVariantId == ProductVariantId && o.ProductAttributeId == ProductAttributeId).ToList();

            if (tmpModel != null)
            {
                foreach (var item in tmpModel)
                {
                    var tmpobj = tmpModel.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.ProductVariant_ProductAttribute_Mapping.DeleteObject(tmpobj);
                    en.SaveChanges();
                }
            }
        }


        /// <summary>
        /// Sorted by Name so lists built from it are alphabetical.
        /// </summary>
        public List<ProductAttribute> GetAttributes()
        {
            var query = (from z in en.ProductAttributes
                         orderby z.Name
                         select z).ToList();

            return query;
        }

        /// <summary>
        /// Returns a list with the matching row, or an empty list when the Id is not found.
        /// </summary>
        public List<ProductAttribute> GetAttributesById(int tmpId)
        {
            var query = (from z in en.ProductAttributes
                         where z.Id == tmpId
                         select z).ToList();

            return query;
        }

        /// <summary>
        /// The caller's model becomes tracked by the shared context, and its Id is set by the save
        /// before it is returned.
        /// </summary>
        public int InsertProductVariant_ProductAttribute_Mapping(ProductVariant_ProductAttribute_Mapping model)
        {
            en.ProductVariant_ProductAttribute_Mapping.AddObject(model);
            en.SaveChanges();

            return model.Id;
        }
        public int InsertProductVariantAttributeValue(ProductVariantAttributeValue model)
        {
            en.ProductVariantAttributeValues.AddObject(model);
            en.SaveChanges();

            return model.Id;
        }

        public List<ProductVariant_ProductAttribute_Mapping> Get_PVAVMapByProductVariantId(int tmpVariantID)
        {
            var query = (from z in en.ProductVariant_ProductAttribute_Mapping
                         where z.ProductVariantId == tmpVariantID
                         select z).ToList();
            return query;
        }
        public List<ProductVariant_ProductAttribute_Mapping> Get_PVAVMapById(int ID)
        {
            var query = (from z in en.ProductVariant_ProductAttribute_Mapping
                         where z.Id == ID
                         select z).ToList();
            return query;
        }
        /// <summary>
        /// Finds the mappings of the variant whose Sku equals tmpsku and returns flat rows carrying
        /// the attribute name.
        /// </summary>
        public List<clsPVAVMap> Get_PVAVMapBySKU(string tmpsku)
        {
            // Projecting to four columns fetches only the mapping keys and the attribute name
            // instead of whole entities.
            var query = (from z in en.ProductVariant_ProductAttribute_Mapping
                             where z.ProductVariant.Sku == tmpsku
                             select new
                             {
                                 z.Id,
                                 z.ProductVariantId,
                                 z.ProductAttributeId,
                                 z.ProductAttribute.Name
                             }).ToList();
            var query2 = new List<clsPVAVMap>();

            foreach (var i in query)
            {
                // The mapping's own Id is stored as ProductVariantAttributeId; for example a
                // mapping with Id 7 linking variant 3 to attribute 2 named Color becomes
                // {ProductVariantAttributeId 7, ProductVariantId 3, ProductAttributeId 2,
                // AttributeName Color}.
                var tmpMap = new clsPVAVMap()
                {
                    ProductVariantAttributeId = i.Id,
                    AttributeName = i.Name,
                    ProductAttributeId = i.ProductAttributeId,
                    ProductVariantId = i.ProductVariantId
                };
                query2.Add(tmpMap);
            }
            return query2;
        }

        public List<ProductVariant_ProductAttribute_Mapping> Get_PVAVMapByProductAttributeId(int tmpAttributeID)
        {
            var query = (from z in en.ProductVariant_ProductAttribute_Mapping
                         where z.ProductAttributeId == tmpAttributeID
                         select z).ToList();
            return query;
        }
        public List<ProductVariant_ProductAttribute_Mapping> Get_PVAVMapByProductVariantIdandProductAttributeId(int tmpVariantID, int tmpProductAttributeId)
        {
            var query = (from z in en.ProductVariant_ProductAttribute_Mapping
                         where z.ProductVariantId == tmpVariantID
                         && z.ProductAttributeId == tmpProductAttributeId
                         select z).ToList();
            return query;
        }

        public List<ProductVariantAttributeValue> Get_ProductVariantAttributeValueByProductVariantAttributeId(int tmpPVAId)
        {
            var query = (from z in en.ProductVariantAttributeValues
                         where z.ProductVariantAttributeId == tmpPVAId
                         select z).ToList();

            return query;
        }
        public List<ProductVariantAttributeValue> Get_ProductVariantAttributeValueById(int tmpId)
        {
            var query = (from z in en.ProductVariantAttributeValues
                         where z.Id == tmpId
                         select z).ToList();

            return query;
        }

        /// <summary>
        /// Returns the attributes mapped to a variant; an attribute mapped twice to the same
        /// variant appears twice because of the join.
        /// </summary>
        public List<ProductAttribute> Get_ProductVariantAttributeByProductVariantId(int tmpPVId)
        {
            // Reloads the tracked attributes from the store before querying; with ClientWins,
            // unsaved changes held in this context are kept and sent on the next save.
            en.Refresh(System.Data.Entity.Core.Objects.RefreshMode.ClientWins, en.ProductAttributes);

            var query = (from z in en.ProductAttributes
                         join pvavmap in en.ProductVariant_ProductAttribute_Mapping on z.Id equals pvavmap.ProductAttributeId
                         where pvavmap.ProductVariantId == tmpPVId
                         select z).ToList();
            return query;
        }


        public List<ProductVariantAttributeCombination> GetAllProductVariantAttributeCombinations(int variantId)
        {
            var query = (from z in en.ProductVariantAttributeCombinations
                         where z.ProductVariantId == variantId
                         select z).ToList();

            return query;
        }

        /// <summary>
        /// Resolves the single mapping for the variant and attribute pair, then returns the values
        /// stored under it.
        /// </summary>
        public List<ProductVariantAttributeValue> GetProductAttributeValuesFromProductVariantId_and_ProductAttributeId(int tmpProductVariantID, int tmpProductAttributeId)
        {
            
            
            // SingleOrDefault throws if more than one mapping matches; if none matches, the Id is
            // 0 and the second query filters on 0.
            var PVAVMapId= (from z in en.ProductVariant_ProductAttribute_Mapping
                            where z.ProductVariantId == tmpProductVariantID
                            && z.ProductAttributeId == tmpProductAttributeId
                            select z.Id).SingleOrDefault();
           // Reloads the tracked values first, keeping unsaved local edits as with the refresh
           // above.
           en.Refresh(System.Data.Entity.Core.Objects.RefreshMode.ClientWins, en.ProductVariantAttributeValues);

            var query = (from z in en.ProductVariantAttributeValues
                         where z.ProductVariantAttributeId == PVAVMapId
                         select z).ToList();

            return query;
     
        }

        public void InsertAttribute(ProductAttribute model)
        {
            en.ProductAttributes.AddObject(model);
            en.SaveChanges();
        }

        /// <summary>
        /// Finds the mapping by variant and attribute and overwrites its prompt, required flag,
        /// control type and display order.
        /// </summary>
        public void UpdateProductVariant_ProductAttribute_Mapping(int tmpProductVariantId, int tmpProductAttributeId, string tmpTextPrompt,
            bool tmpIsRequired, int tmpAttributeControlTypeId, int tmpDisplayOrder)
        {

            // Throws if the pair has more than one mapping.
            var model = (from z in en.ProductVariant_ProductAttribute_Mapping
                         where z.ProductAttributeId == tmpProductAttributeId
                         && z.ProductVariantId == tmpProductVariantId
                         select z).SingleOrDefault();

            // With no matching mapping, nothing is written and no error is raised.
            if (model != null)
            {
                model.TextPrompt = tmpTextPrompt;
                model.IsRequired = tmpIsRequired;
                model.AttributeControlTypeId = tmpAttributeControlTypeId;
                model.DisplayOrder = tmpDisplayOrder;

                // The entity is tracked, so the property assignments above are what SaveChanges
                // writes.
                en.SaveChanges();
            }
        }


        
  



        /// <summary>
        /// Finds a product variant attribute combination by attributes stored in XML 
        /// </summary>
        /// <param name="productVariant">Product variant</param>
        /// <param name="attributesXml">Attributes in XML format</param>
        /// <returns>Found product variant attribute combination</returns>
        public virtual ProductVariantAttributeCombination FindProductVariantAttributeCombination(ProductVariant productVariant,
            string attributesXml)
        {
            if (productVariant == null)
                throw new ArgumentNullException("productVariant");

            // Combinations come back in store order with no sort, so when several match, the first
            // one returned wins.
            var combinations = GetAllProductVariantAttributeCombinations(productVariant.Id);
            if (combinations.Count == 0)
                return null;

            foreach (var combination in combinations)
            {
                // The stored XML is the first argument, and the caller's XML the second.
                var attributesEqual = AreProductAttributesEqual(combination.AttributesXml, attributesXml);

                if (attributesEqual)
                {
                    return combination;
                }
            }
            return null;
        }

        /// <summary>
        /// Are attributes equal?
        /// </summary>
        /// <param name="attributes1">The attributes of the first product variant</param>
        /// <param name="attributes2">The attributes of the second product variant</param>
        /// <returns>Result</returns>
        public virtual bool AreProductAttributesEqual(string attributes1, string attributes2)
        {
            // Starts true and only ever changes to false, so any one failed check decides the
            // result.
            bool retVal = true;

            // The ID counts are compared first; an ID with no partner on the other side makes the
            // result false in the loops below.
            if (ParseProductVariantAttributeIds(attributes1).Count == ParseProductVariantAttributeIds(attributes2).Count)
            {
                // The names are crossed: attributes1Local holds the mappings parsed from
                // attributes2, and attributes2Local those parsed from attributes1.
                var attributes1Local = ParseProductVariantAttributes(attributes2);
                var attributes2Local = ParseProductVariantAttributes(attributes1);

                foreach (var a1 in attributes1Local)
                {
                    bool found = false;
                    foreach (var a2 in attributes2Local)
                    {
                        // Entries are paired by mapping Id; for each pair, the raw values listed
                        // under that Id in both XML strings are compared.
                        if (a1.Id == a2.Id)
                        {
                            found = true;
                            var aValues1 = ParseValues(attributes2, a1.Id);
                            var aValues2 = ParseValues(attributes1, a2.Id);

                            // Value counts must match first; for example, one Value on one side
                            // and two on the other makes the result false.
                            if (aValues1.Count == aValues2.Count)
                            {
                                foreach (string str1 in aValues1)
                                {
                                    bool valFound = false;
                                    foreach (string str2 in aValues2)
                                    {
                                        // Trimmed, lower-case comparison, so " Red" under ID 5 in
                                        // one string matches "red" under ID 5 in the other.
                                        if (str1.Trim().ToLower() == str2.Trim().ToLower())
                                        {
                                            valFound = true;
                                            break;
                                        }
                                    }
                                    if (!valFound)
                                    {
                                        retVal = false;
                                        break;
                                    }

                                }
                            }
                            else
                            {
                                retVal = false;
                                // Leaves only the inner loop; retVal is already false, so the
                                // later iterations cannot change the outcome.
                                break;
                            }
                        }
                    }
                    // An entry from attributes2 whose Id does not appear among the attributes1
                    // entries makes the strings unequal.
                    if (!found)
                        retVal = false;
                }
            }
            else
            {
                retVal = false;
            }

            return retVal;
        }

        /// <summary>
        /// Parse product variant attribute identifiers from XML 
        /// </summary>
        /// <param name="attributes">Attributes in XML format</param>
        /// <returns>A list of product variant attribute identifiers</returns>
        public virtual IList<int> ParseProductVariantAttributeIds(string attributes)
        {
            // Null or empty input yields an empty list without parsing.
            var ids = new List<int>();
            if (String.IsNullOrEmpty(attributes))
                return ids;

            try
            {
                var xmlDoc = new XmlDocument();
                // With no resolver, LoadXml does not fetch external DTDs or entities that the XML
                // refers to.
                xmlDoc.XmlResolver = null;
                xmlDoc.LoadXml(attributes);

                // Matches ProductVariantAttribute elements directly under an Attributes element
                // anywhere in the document; for example <Attributes><ProductVariantAttribute
                // ID="12">…</ProductVariantAttribute></Attributes> yields [12].
                var nodeList1 = xmlDoc.SelectNodes(@"//Attributes/ProductVariantAttribute");
                foreach (XmlNode node1 in nodeList1)
                {
                    if (node1.Attributes != null && node1.Attributes["ID"] != null)
                    {
                        string str1 = node1.Attributes["ID"].InnerText.Trim();
                        int id = 0;
                        // IDs that are not integers are skipped silently, and a repeated ID is
                        // added each time it occurs.
                        if (int.TryParse(str1, out id))
                        {
                            ids.Add(id);
                        }
                    }
                }
            }
            catch (Exception)
            {
            }
            // Malformed XML makes LoadXml throw before anything is added, and the empty catch
            // turns that into an empty list.
            return ids;
        }

        /// <summary>
        /// Parse product variant attributes on the product variant
        /// </summary>
        /// <param name="attributes">Attributes in XML format</param>
        /// <returns>Product variant attributes</returns>
        public virtual IList<ProductVariantAttribute> ParseProductVariantAttributes(string attributes)
        {
            // Turns each ID in the XML into a mapping read from the store, keeping the XML order
            // and any repeats.
            var pvaCollection = new List<ProductVariantAttribute>();
            var ids = ParseProductVariantAttributeIds(attributes);
            foreach (int id in ids)
            {
                // Never null for a nonzero ID: an ID with no row still returns an empty model, so
                // the check below only drops IDs of 0.
                var pva = GetProductVariantAttributeById(id);
                if (pva != null)
                {
                    pvaCollection.Add(pva);
                }
            }
            return pvaCollection;
        }


        public virtual ProductVariantAttribute GetProductVariantAttributeById(int productVariantAttributeId)
        {
            // An ID of 0 returns null without querying.
            if (productVariantAttributeId == 0)
                return null;

            // Projects the mapping's columns together with its attribute and variant navigations,
            // so those come back loaded with each row.
            var query = (from z in en.ProductVariant_ProductAttribute_Mapping

                         where z.Id == productVariantAttributeId
                         select new
                         {
                             _productVariantAttributeValues = z.ProductVariantAttributeValues,
                             z.ProductVariantId,
                             z.ProductAttributeId,
                             z.TextPrompt,
                             z.IsRequired,
                             z.DisplayOrder,
                             z.AttributeControlTypeId,
                             z.ProductAttribute,
                             z.ProductVariant,
                             z.ProductVariantAttributeValues,
                             z.Id
                         }).ToList();

            // Created before the loop, so an ID with no matching row returns this model with
            // default values rather than null.
            var newModel = new ProductVariantAttribute();

            // Id is the key, so at most one row is copied.
            foreach (var i in query)
            {
                newModel.ProductVariantId = i.ProductVariantId;
                newModel.ProductAttributeId = i.ProductAttributeId;
                newModel.TextPrompt = i.TextPrompt;
                newModel.IsRequired = i.IsRequired;
                newModel.DisplayOrder = i.DisplayOrder;
                newModel.AttributeControlTypeId = i.AttributeControlTypeId;
                newModel.ProductAttribute = i.ProductAttribute;
                newModel.ProductVariant = i.ProductVariant;
                newModel.Id = i.Id;
            }

            return newModel;
        }


        /// <summary>
        /// Gets selected product variant attribute values
        /// </summary>
        /// <param name="attributes">Attributes in XML format</param>
        /// <param name="productVariantAttributeId">Product variant attribute identifier</param>
        /// <returns>Selected product variant attribute values</returns>
        public virtual IList<string> ParseValues(string attributes, int productVariantAttributeId)
        {
            // Collects the trimmed text of every Value under each ProductVariantAttribute element
            // whose ID equals productVariantAttributeId.
            var selectedProductVariantAttributeValues = new List<string>();
            try
            {
                var xmlDoc = new XmlDocument();
                xmlDoc.XmlResolver = null;
                // Null or empty input makes LoadXml throw, which the catch below turns into an
                // empty list.
                xmlDoc.LoadXml(attributes);

                var nodeList1 = xmlDoc.SelectNodes(@"//Attributes/ProductVariantAttribute");
                foreach (XmlNode node1 in nodeList1)
                {
                    if (node1.Attributes != null && node1.Attributes["ID"] != null)
                    {
                        string str1 = node1.Attributes["ID"].InnerText.Trim();
                        int id = 0;
                        if (int.TryParse(str1, out id))
                        {
                            if (id == productVariantAttributeId)
                            {
                                // The path is relative to the matched element, so only that
                                // attribute's own values are read; if the same ID occurs in
                                // several elements, their values are all added.
                                var nodeList2 = node1.SelectNodes(@"ProductVariantAttributeValue/Value");
                                foreach (XmlNode node2 in nodeList2)
                                {
                                    string value = node2.InnerText.Trim();
                                    selectedProductVariantAttributeValues.Add(value);
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception)
            {
            }
            // Returns whatever was collected before any exception, in document order.
            return selectedProductVariantAttributeValues;
        }

    }
}
