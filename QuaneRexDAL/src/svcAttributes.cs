/*
 * Stores and edits product attributes, their values, product-to-attribute mappings and attribute
 * combinations through one Entity Framework context. It also reads, compares and writes the
 * attribute-selection XML those combinations carry. The insert, update and delete methods change
 * tracked entities and save at once, so every change reaches the database before the method
 * returns. The XML helpers parse mapping ids and their values from "ProductVariantAttribute"
 * nodes, resolve those ids against the mapping table, and compare two XML strings so that
 * FindProductAttributeCombination can match a selection to a stored combination.
 */
using System;
using System.Collections.Generic;
using System.Data.Entity;
using System.Linq;
using QuaneRex.DAL;
using System.Xml;

namespace QuaneRex.DAL
{
    /// <summary>
    /// All methods share the single context held in en, so entities loaded by one call stay tracked
    /// and can be saved by a later SaveChanges on the same instance; one svcAttributes object
    /// therefore acts as one unit of work.
    /// </summary>
    public class svcAttributes
    {
        /// <summary>
        /// Created per svcAttributes instance and used by every method; AsNoTracking queries are
        /// the only ones whose results it does not track.
        /// </summary>
        private nopEntities en = new nopEntities();
        private ProductAttribute attr = new ProductAttribute();

        // returns attribute id
        public int LoadAttributes(string name, string desc)
        {
            //lets create the model object
            ProductAttribute pa = new ProductAttribute();
            pa.Description = desc;
            pa.Name = name;      
            // Add then SaveChanges makes the database assign the key, which Entity Framework
            // writes back into pa.Id for the return value.
            en.ProductAttributes.Add(pa);
            en.SaveChanges();
            //return model.Id
            int id = pa.Id;
            return id;
        }

        // returns prod attr mapping id
        public int LoadAttributesToProducts(int displayorder, bool IsRequired, string hdnsku, string hdnattr, string textprompt, int controlType, int attrValidationMinLength, int attrValidationMaxLength, string attrValidationFileAllowedExtensions, int attrValidationFileMaximumSize, string DefaultValue)
        {
            // FirstOrDefault yields 0 when no attribute has this name or no product has this SKU,
            // and that 0 is stored unchanged in the new mapping row.
            var tmpAttrID = (from z in en.ProductAttributes where z.Name == hdnattr select z.Id).FirstOrDefault();
            var tmpSKUId = (from z in en.Products where z.Sku == hdnsku select z.Id).FirstOrDefault();
            Product_ProductAttribute_Mapping pa = new Product_ProductAttribute_Mapping();
            pa.DisplayOrder = displayorder;
            pa.IsRequired = IsRequired;
            pa.ProductAttributeId=tmpAttrID;
            pa.ProductId=tmpSKUId;
            pa.TextPrompt = textprompt;
            pa.ValidationMinLength = attrValidationMinLength;
            pa.ValidationMaxLength = attrValidationMaxLength;
            pa.ValidationFileAllowedExtensions= attrValidationFileAllowedExtensions;
            pa.ValidationFileMaximumSize= attrValidationFileMaximumSize;
            pa.DefaultValue=DefaultValue;
            // controlType is copied as given; the same value is later changed through the two
            // UpdateProduct_ProductAttribute_Mapping methods.
            pa.AttributeControlTypeId = controlType; //textboxes
            en.Product_ProductAttribute_Mapping.Add(pa);
            en.SaveChanges();
            //return model.Id
            int id = pa.Id;
            return id;
        }

        /// <summary>
        /// Upserts a value by name under the mapping found from the attribute name and product SKU:
        /// a new row when none matches, otherwise every matching row is overwritten; either way the
        /// mapping id is returned.
        /// </summary>
        public int LoadAttributesDetailsToProducts(int displayorder, bool IsPreSelected, string AttrName, string hdnsku, string hdnattr, decimal priceadj, decimal weightadj, string ColorSquaresRGB,
            decimal attrCost, int attrQty, int attrPictureId, int attrAssociateProductId, int attrAttributeValueTypeId)
        {
            var tmpAttrID = (from z in en.ProductAttributes where z.Name == hdnattr select z.Id).FirstOrDefault();
            var tmpSKUId = (from z in en.Products where z.Sku == hdnsku select z.Id).FirstOrDefault();

            // Resolves the mapping linking this product and attribute; if either lookup above gave
            // 0 or no link exists, this is 0 and the value lookup below searches mapping 0.
            int tmpPVAId = (from z in en.Product_ProductAttribute_Mapping where z.ProductId == tmpSKUId && z.ProductAttributeId == tmpAttrID select z.Id).FirstOrDefault();
            int result = 0;
            //check first if exists
            var tmplist=Get_ProductAttributeValueByProductAttributeMappingIdandValue(tmpPVAId, AttrName);
            // Duplicate detection is by mapping id plus exact value name, so "Red" and "red" under
            // the same mapping count as different values.
            if (tmplist.Count == 0)
            {
                ProductAttributeValue pa = new ProductAttributeValue();
                pa.ProductAttributeMappingId = (from z in en.Product_ProductAttribute_Mapping where z.ProductId == tmpSKUId && z.ProductAttributeId == tmpAttrID select z.Id).FirstOrDefault();
                // In the insert branch the caller's type id is stored as given, unlike the update
                // branch below, which derives it from attrAssociateProductId.
                pa.AttributeValueTypeId = attrAttributeValueTypeId;
                pa.DisplayOrder = displayorder;
                pa.IsPreSelected = IsPreSelected;
                pa.Name = AttrName;
                pa.PriceAdjustment = priceadj;
                   pa.WeightAdjustment=weightadj;
                   pa.ColorSquaresRgb = ColorSquaresRGB;
                   pa.Cost = Convert.ToDecimal(attrCost);
                   pa.Quantity = Convert.ToInt32(attrQty);
                   pa.AssociatedProductId = attrAssociateProductId;
                   pa.PictureId = attrPictureId;
                en.ProductAttributeValues.Add(pa);
                en.SaveChanges();
                // Equals tmpPVAId from above, since both come from the same mapping query.
                result = pa.ProductAttributeMappingId;
            }
            else
            {
                ProductAttributeValue pa = new ProductAttributeValue();
                foreach (var i in tmplist)
                {
                    // Type is derived from the associated product: a positive id gives 10, zero or
                    // negative gives 0, whatever attrAttributeValueTypeId holds.
                    if (attrAssociateProductId > 0)
                    {
                        pa = i;
                        pa.AttributeValueTypeId = 10;
                    }
                    else
                    {
                        pa = i;
                        pa.AttributeValueTypeId = 0;
                    }
                    pa.DisplayOrder = displayorder;
                    pa.IsPreSelected = IsPreSelected;
                    pa.PriceAdjustment = priceadj;
                    pa.WeightAdjustment = weightadj;
                    pa.ColorSquaresRgb = ColorSquaresRGB;
                    pa.Cost = Convert.ToDecimal(attrCost);
                    pa.Quantity = Convert.ToInt32(attrQty);
                    pa.AssociatedProductId = attrAssociateProductId;
                    pa.PictureId = attrPictureId;
                    // Saves once per matching row, so with two rows named alike both are rewritten
                    // with identical settings in two round trips.
                    en.SaveChanges();
                    result = tmpPVAId;
                }
            }
            return result;
        }
        /// <summary>
        /// Loads every attribute, then removes and saves them one by one; if a save fails midway,
        /// the rows removed earlier stay deleted.
        /// </summary>
        public void DeleteAllProductAttributes()
        {
            var query = (from o in en.ProductAttributes select o).ToList();  
            if (query != null)
            {
                foreach (var i in query)
                {
                    // Looks the current item up again in the in-memory list, which yields the same
                    // tracked entity i.
                    ProductAttribute pa = (from o in query where o.Id == i.Id select o).SingleOrDefault();  
                       en.ProductAttributes.Remove(pa);
                       en.SaveChanges();
                }
            }
           
        }
        /// <summary>
        /// Same one-row-per-save pattern as DeleteAllProductAttributes, applied to every attribute
        /// value of every product.
        /// </summary>
        public void DeleteAllProductAttributeValues()
        {
            var query = (from o in en.ProductAttributeValues select o).ToList();
            if (query != null)
            {
                foreach (var i in query)
                {
                    ProductAttributeValue pa = (from o in query where o.Id == i.Id select o).SingleOrDefault();  
                       en.ProductAttributeValues.Remove(pa);
                    en.SaveChanges();                   
                }
            }
        }
        public void DeleteProductAttributeValuesByProductVariantIdandName(int tmpProductId, string tmpname)
        {           
            // Joins values to their mappings so only values named tmpname under mappings of
            // product tmpProductId are removed; the same name under other products is kept.
            var result2 = (from o in en.ProductAttributeValues
                           join pvavmap in en.Product_ProductAttribute_Mapping 
                           on o.ProductAttributeMappingId   equals pvavmap.Id
                           where   pvavmap.ProductId == tmpProductId  && o.Name == tmpname                          
                           select o).ToList();  
            if (result2 != null)
            { 
                foreach (var i in result2)
                {
                    ProductAttributeValue pa = (from o in result2 where o.Id == i.Id select o).SingleOrDefault();
                    en.ProductAttributeValues.Remove(pa);

                    en.SaveChanges();
                }
            }
            
        }
        /// <summary>
        /// Expects at most one row; SingleOrDefault throws if the id matched several.
        /// </summary>
        public void DeleteProductAttributeValuesById(int Id)
        {
            ProductAttributeValue pa = (from o in en.ProductAttributeValues where o.Id == Id select o).SingleOrDefault();  
            en.ProductAttributeValues.Remove(pa);
           en.SaveChanges();
        }
        /// <summary>
        /// Removes every value under one mapping, each with its own SaveChanges, leaving the
        /// mapping row itself in place.
        /// </summary>
        public void DeleteProductAttributeValuesByProductAttributeMappingId(int tmpPVAId)
        {
            var query = (from o in en.ProductAttributeValues where o.ProductAttributeMappingId == tmpPVAId select o).ToList();
            if (query != null)
            {
                foreach (var i in query)
                {
                    ProductAttributeValue pa = (from o in query where o.Id == i.Id select o).SingleOrDefault();  

                       en.ProductAttributeValues.Remove(pa);
                       en.SaveChanges();
                }
            }
            
        }

        /// <summary>
        /// Removes every product-to-attribute mapping, one save per row.
        /// </summary>
        public void DeleteAllProduct_ProductAttribute_Mapping()
        {
           var query = (from o in en.Product_ProductAttribute_Mapping select o).ToList();  
            if (query != null)
            {
                foreach (var i in query)
                {
                    Product_ProductAttribute_Mapping pa = (from o in query where o.Id == i.Id select o).SingleOrDefault();  
                       en.Product_ProductAttribute_Mapping.Remove(pa);
                       en.SaveChanges();
                }
            }
            
        }
        /// <summary>
        /// The id filter matches at most one row, so the loop runs zero or one time.
        /// </summary>
        public void DeleteProduct_ProductAttribute_MappingById(int tmpId)
        {
            var query = (from o in en.Product_ProductAttribute_Mapping where o.Id == tmpId select o).ToList();  
            if (query != null)
            {
                foreach (var i in query)
                {
                    Product_ProductAttribute_Mapping pa = (from o in query where o.Id == i.Id select o).SingleOrDefault();                   
                       en.Product_ProductAttribute_Mapping.Remove(pa);
                       en.SaveChanges();
                }
            }
           
        }
        /// <summary>
        /// Removes every mapping linking this product to this attribute, including duplicate links
        /// if more than one exists.
        /// </summary>
        public void DeleteProduct_ProductAttribute_MappingByProductVariantId_ProductAttributeId(int ProductId, int ProductAttributeId)
        {
            var query = (from o in en.Product_ProductAttribute_Mapping where o.ProductId==ProductId && o.ProductAttributeId==ProductAttributeId  select o).ToList();  
            if (query != null)
            {
                foreach (var i in query)
                {
                    Product_ProductAttribute_Mapping pa = (from o in query where o.Id == i.Id select o).SingleOrDefault();                     
                       en.Product_ProductAttribute_Mapping.Remove(pa);
                       en.SaveChanges();
                }
            }
            
        }

        public List<ProductAttribute> GetAttributes()
        {
            // Sorted by name so lists built from it show attributes alphabetically. Plain
            // ProductAttribute objects, no proxies: Mono's BindingSource takes its item type from
            // the first item, and the attribute manager adds a new ProductAttribute to this list.
            en.ContextOptions.ProxyCreationEnabled = false;
            try { return (from z in en.ProductAttributes orderby z.Name select z).ToList(); }
            finally { en.ContextOptions.ProxyCreationEnabled = true; }
        }
        public List<ProductAttribute> GetAttributesById(int tmpId)
        {
            var query = (from z in en.ProductAttributes where z.Id == tmpId select z).ToList();
            return query;
        }
        /// <summary>
        /// Saves the caller's entity as given and returns its generated key; the model object stays
        /// tracked by en afterwards.
        /// </summary>
        public int InsertProduct_ProductAttribute_Mapping(Product_ProductAttribute_Mapping model)
        {

            en.Product_ProductAttribute_Mapping.Add(model);
            en.SaveChanges();
            return model.Id;
        }
        public int InsertProductAttributeValue(ProductAttributeValue model)
        {

            en.ProductAttributeValues.Add(model);
            en.SaveChanges();
            return model.Id;
        }
        public List<Product_ProductAttribute_Mapping> Get_PVAVMapByProductId(int tmpProductID)
        {
            var query = (from z in en.Product_ProductAttribute_Mapping where z.ProductId == tmpProductID select z).ToList();
            return query;
        }
        public List<Product_ProductAttribute_Mapping> Get_PVAVMapById(int ID)
        {
            var query = (from z in en.Product_ProductAttribute_Mapping  where z.Id==ID  select z).ToList();
            return query;
        }

        /// <summary>
        /// Returns one flat clsPVAVMap per mapping whose product variant has this SKU, carrying the
        /// attribute name so callers need no further lookup. Product Attribute Stock reads the
        /// variants' combinations (Get_AttrCombinations), so it takes the names from the variant
        /// mappings too.
        /// </summary>
        public List<clsPVAVMap> Get_PVAVMapBySKU(string tmpsku)
        {
            // The anonymous projection joins the variant for its Sku and pulls ProductAttribute.Name
            // through the navigation property in one query, avoiding lazy loads per row.
            var query = (from z in en.ProductVariant_ProductAttribute_Mapping join v in en.ProductVariants on z.ProductVariantId equals v.Id where v.Sku == tmpsku select new { z.Id, z.ProductVariantId, z.ProductAttributeId, z.ProductAttribute.Name }).ToList();
            List<clsPVAVMap> result = new List<clsPVAVMap>();
            foreach (var i in query)
            {
                clsPVAVMap tmp = new clsPVAVMap()
                {
                    ProductVariantAttributeId = i.Id,
                    AttributeName = i.Name,
                    ProductAttributeId = i.ProductAttributeId,
                    ProductVariantId = i.ProductVariantId
                };
                result.Add(tmp);
            }
            return result;
        }
        public List<Product_ProductAttribute_Mapping> Get_PVAVMapByProductAttributeId(int tmpAttributeID)
        {
            var query = (from z in en.Product_ProductAttribute_Mapping where z.ProductAttributeId == tmpAttributeID select z).ToList();
            return query;
        }
        public List<Product_ProductAttribute_Mapping> Get_PVAVMapByProductIdandProductAttributeId(int tmpProductID, int tmpProductAttributeId)
        {
            var query = (from z in en.Product_ProductAttribute_Mapping where z.ProductId == tmpProductID && z.ProductAttributeId == tmpProductAttributeId select z).ToList();
            return query;
        }
        public List<ProductAttributeValue> Get_ProductAttributeValueByProductAttributeMappingId(int tmpPVAId)
        {
            var query = (from z in en.ProductAttributeValues.AsNoTracking() where z.ProductAttributeMappingId == tmpPVAId select z).ToList();
            return query;
        }
        /// <summary>
        /// Exact name match within one mapping; LoadAttributesDetailsToProducts uses it to decide
        /// between inserting and updating.
        /// </summary>
        public List<ProductAttributeValue> Get_ProductAttributeValueByProductAttributeMappingIdandValue(int tmpPVAId, string tmpName)
        {
            var query = (from z in en.ProductAttributeValues where z.ProductAttributeMappingId == tmpPVAId && z.Name == tmpName select z).ToList();
            return query;
        }

        public List<ProductAttributeValue> Get_ProductAttributeValueById(int tmpId)
        {
            var query = (from z in en.ProductAttributeValues where z.Id == tmpId select z).ToList();
            return query;
        }

        /// <summary>
        /// Gets product attributes mapped to the product
        /// </summary>
        /// <param name="tmpPId">Product identifier</param>
        /// <returns>Product attributes</returns>
        public List<ProductAttribute> Get_ProductAttributeByProductVariantId(int tmpPId)
        {
            // Yields one attribute per mapping row, so an attribute mapped twice to the same
            // product appears twice.
            var query2 = (from o in en.ProductAttributes
                          join pvavmap in en.Product_ProductAttribute_Mapping
                          on o.Id equals pvavmap.ProductAttributeId
                          where pvavmap.ProductId == tmpPId
                          select o).ToList();
            return query2;
            
        }

        public List<ProductAttributeCombination> GetAllProductAttributeCombinations(int ProductId)
        {
          // Returns every combination of the product, unsorted; FindProductAttributeCombination
          // scans this list in the order returned.
          var result=  (from z in en.ProductAttributeCombinations where z.ProductId == ProductId select z).ToList();
          return result;
        }
       
        public List<ProductAttributeValue> GetProductAttributeValuesFromProductId_and_ProductAttributeId(int tmpProductID, int tmpProductAttributeId)
        {
            // AsNoTracking keeps these rows out of the shared context, so edits to the returned
            // values are never saved by a later SaveChanges; SingleOrDefault throws if the product
            // has two mappings to this attribute and gives 0 when it has none.
            int tmpPVAVMapId = (from z in en.Product_ProductAttribute_Mapping.AsNoTracking() where z.ProductId == tmpProductID && z.ProductAttributeId == tmpProductAttributeId select z.Id).SingleOrDefault();
           var result=(from p in en.ProductAttributeValues.AsNoTracking() where p.ProductAttributeMappingId==tmpPVAVMapId select p).ToList();
           return result;
        }
        public int InsertAttribute(ProductAttribute model)
        {
            en.ProductAttributes.Add(model);
            en.SaveChanges();
            return model.Id;
        }
        public void UpdateProduct_ProductAttribute_Mapping(int tmpProductId, int tmpProductAttributeId, string tmpTextPrompt, bool tmpIsRequired,
            int tmpAttributeControlTypeId, int tmpDisplayOrder, int tmpValidationMinLength, int tmpValidationMaxLength, 
            string tmpValidationFileAllowedExtensions, int tmpValidationFileMaximumSize, string tmpDefaultValue)
        {
            // Finds the mapping by product and attribute; nothing happens when no mapping exists,
            // and SingleOrDefault throws when more than one does.
            var result = (from z in en.Product_ProductAttribute_Mapping where z.ProductAttributeId == tmpProductAttributeId && z.ProductId == tmpProductId select z).SingleOrDefault();
            if (result != null)
            {
                result.TextPrompt = tmpTextPrompt;
                result.IsRequired = tmpIsRequired;
                result.AttributeControlTypeId = tmpAttributeControlTypeId;
                result.DisplayOrder = tmpDisplayOrder;
                result.ValidationMinLength = tmpValidationMinLength;
                result.ValidationMaxLength = tmpValidationMaxLength;
                result.ValidationFileAllowedExtensions = tmpValidationFileAllowedExtensions;
                result.ValidationFileMaximumSize = tmpValidationFileMaximumSize;
                result.DefaultValue = tmpDefaultValue;
                en.SaveChanges();
            }
        }
        public void UpdateProduct_ProductAttribute_MappingById(int PVPAMapId, string tmpTextPrompt, bool tmpIsRequired,
            int tmpAttributeControlTypeId, int tmpDisplayOrder, int tmpValidationMinLength, int tmpValidationMaxLength,
            string tmpValidationFileAllowedExtensions, int tmpValidationFileMaximumSize, string tmpDefaultValue)
        {
            // Same field updates as the method above, addressed by mapping id instead of by
            // product and attribute.
            var result = (from z in en.Product_ProductAttribute_Mapping where z.Id == PVPAMapId select z).SingleOrDefault();
            if (result != null)
            {
                result.TextPrompt = tmpTextPrompt;
                result.IsRequired = tmpIsRequired;
                result.AttributeControlTypeId = tmpAttributeControlTypeId;
                result.DisplayOrder = tmpDisplayOrder;
                result.ValidationMinLength = tmpValidationMinLength;
                result.ValidationMaxLength = tmpValidationMaxLength;
                result.ValidationFileAllowedExtensions = tmpValidationFileAllowedExtensions;
                result.ValidationFileMaximumSize = tmpValidationFileMaximumSize;
                result.DefaultValue = tmpDefaultValue;
                en.SaveChanges();
            }
        }
        /// <summary>
        /// Rewrites every editable field of one value, including its name, and derives the value
        /// type from AssocPID the same way LoadAttributesDetailsToProducts does when updating.
        /// </summary>
        public void UpdateProductAttributeValue_Name_ById(int Id, string newName,
            string ColorSquares, decimal PriceAdj, decimal WeightAdj, int qty, decimal cost, int displayorder, bool Preselect, int AssocPID)
        {
            var query = (from p in en.ProductAttributeValues where p.Id == Id select p).SingleOrDefault();

                query.AssociatedProductId=AssocPID;
                // Example: AssocPID 42 gives type 10; AssocPID 0 gives type 0.
                if (AssocPID >0)
                {
                    query.AttributeValueTypeId = 10;
                }
                else
                {
                    query.AttributeValueTypeId = 0;
                }
                query.ColorSquaresRgb=ColorSquares;
                query.Cost=cost;
                query.DisplayOrder=displayorder;
                query.IsPreSelected=Preselect;
                query.PriceAdjustment=PriceAdj;
                query.Quantity=qty;
                query.WeightAdjustment=WeightAdj;
                query.Name=newName;

                en.SaveChanges();
           
        }
      
        public void UpdateProductAttributeCombinationById(int Id,  string attrXML, bool OUtofStockOrders, int StockQty,
                string attrSku, string ManufacturerPartNumber, string Gtin, double OverriddenPrice, bool AllowOutOfStock)
        {
            // Silently does nothing when no combination has this id.
            var query = (from z in en.ProductAttributeCombinations
                         where z.Id == Id
                         select z).SingleOrDefault();
            if (query != null)
            {

                query.AttributesXml = attrXML;
                query.AllowOutOfStockOrders = OUtofStockOrders;
                query.StockQuantity = StockQty;
                query.Sku = attrSku;
                query.ManufacturerPartNumber= ManufacturerPartNumber;
                query.Gtin = Gtin;
                query.AllowOutOfStockOrders = AllowOutOfStock;
                // Convert.ToDecimal turns the double price into a decimal; a double that is NaN or
                // beyond the decimal range makes it throw before anything is saved.
                query.OverriddenPrice = Convert.ToDecimal(OverriddenPrice);

                en.SaveChanges();
            }
        }


        public int InsertToProductAttributeCombination(ProductAttributeCombination p)
        {
            en.ProductAttributeCombinations.Add(p);
            en.SaveChanges();
            return p.Id;
        }
        /// <summary>
        /// Finds a product attribute combination by attributes stored in XML 
        /// </summary>
        /// <param name="product">Product</param>
        /// <param name="attributesXml">Attributes in XML format</param>
        /// <returns>Found product attribute combination</returns>
        public virtual List<ProductAttributeCombination> FindProductAttributeCombinationExact(Product product, string attributesXml)
        {
            // Matches the stored text after trimming only its ends, so XML that differs in inner
            // whitespace, attribute order or value case is not found;
            // FindProductAttributeCombination compares by content instead.
            var query = (from z in en.ProductAttributeCombinations where z.ProductId == product.Id && z.AttributesXml.Trim() == attributesXml.Trim() select z).ToList();
            return query;
        }
        /// <summary>
        /// Finds a product attribute combination by attributes stored in XML 
        /// </summary>
        /// <param name="product">Product</param>
        /// <param name="attributesXml">Attributes in XML format</param>
        /// <returns>Found product attribute combination</returns>
        public virtual ProductAttributeCombination FindProductAttributeCombination(Product product,
            string attributesXml)
        {

            // Unlike the Exact variant, a null product is rejected up front with an
            // ArgumentNullException.
            if (product == null)
                throw new ArgumentNullException("product");

            //get all product attribute combinations
            var existingProductAttributeCombinations = GetAllProductAttributeCombinations(product.Id);
            if (existingProductAttributeCombinations.Count == 0)
                return null;

            //search product attribute combination
            foreach (var existingCombination in existingProductAttributeCombinations)
            {
                // Compares parsed content rather than text, so the first stored combination whose
                // mappings and values match is returned even if its XML is laid out differently.
                bool equal = AreProductAttributesEqual(existingCombination.AttributesXml, attributesXml);
                if (equal)
                    return existingCombination;
            }

            return null;
        }
        /// <summary>
        /// Are attributes equal
        /// </summary>
        /// <param name="attributes1">The attributes of the first product</param>
        /// <param name="attributes2">The attributes of the second product</param>
        /// <returns>Result</returns>
        public virtual bool AreProductAttributesEqual(string attributes1, string attributes2)
        {
            bool equal = true;

            // The quick check compares how many mapping ids each XML holds, duplicates included;
            // unreadable XML counts as zero ids, so two unreadable strings pass this step.
            if (ParseProductAttributeMappingIds(attributes1).Count
                != ParseProductAttributeMappingIds(attributes2).Count)
            {
                equal = false;
            }
            else
            {
                // Each parsed id is resolved against the mapping table, one query per id, and
                // pairs are then matched by the resolved Id.
                var attributes2Map = ParseProductVariantAttributes(attributes2);
                var attributes1Map = ParseProductVariantAttributes(attributes1);

                foreach (var a2 in attributes2Map)
                {
                    bool found = false;
                    foreach (var a1 in attributes1Map)
                    {
                        if (a2.Id == a1.Id)
                        {
                            found = true;
                            // Values are parsed again from the raw XML for this mapping id,
                            // collecting every Value element under nodes carrying that ID.
                            var a2Values = ParseValues(attributes2, a2.Id);
                            var a1Values = ParseValues(attributes1, a1.Id);

                            if (a2Values.Count == a1Values.Count)
                            {
                                //attributes are the same if all values are the equal
                                foreach (string str1 in a2Values)
                                {
                                    bool hasValue = false;
                                    foreach (string str2 in a1Values)
                                    {
                                        // Values match after trimming and lower-casing, so " Red"
                                        // and "red" are equal; example: mapping 5 with
                                        // {"Red","XL"} against {"xl","red "} stays equal.
                                        if (str1.Trim().ToLower() == str2.Trim().ToLower())
                                        {
                                            hasValue = true;
                                            break;
                                        }
                                    }
                                    if (!hasValue)
                                    {
                                        equal = false;
                                        // Leaves only the value loop; equal is already false, and
                                        // nothing later sets it back to true.
                                        break;
                                    }
                                }
                            }
                            else
                            {
                                equal = false;
                                // Leaves only the inner mapping loop; the outer loop keeps
                                // running, but the result stays false.
                                break;
                            }
                        }
                    }
                    if (!found)
                        equal = false;
                }
            }

            return equal;
        }
        /// <summary>
        /// Gets selected product varian attribute mapping identifiers
        /// </summary>
        /// <param name="attributes">Attributes</param>
        /// <returns>Product varian attribute mapping identifiers</returns>
        public virtual IList<int> ParseProductAttributeMappingIds(string attributes)
        {
            var ids = new List<int>();
            // Null or empty input gives an empty list without parsing.
            if (String.IsNullOrEmpty(attributes))
                return ids;

            try
            {
                var xmlDoc = new XmlDocument();
                // With no resolver, external DTDs and entities referenced by the XML are not
                // fetched while loading.
                xmlDoc.XmlResolver = null;
                xmlDoc.LoadXml(attributes);

                // The leading // finds Attributes elements at any depth, not just the root.
                var nl = xmlDoc.SelectNodes(@"//Attributes/ProductVariantAttribute");
                foreach (XmlNode node in nl)
                {
                    if (node.Attributes != null && node.Attributes["ID"] != null)
                    {
                        string str1 = node.Attributes["ID"].InnerText.Trim();

                        int id = 0;
                        // IDs that are not integers are skipped, and repeated IDs are kept, so one
                        // ID listed twice counts twice.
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
            return ids;
        }
        /// <summary>
        /// Gets selected product variant attributes
        /// </summary>
        /// <param name="attributes">Attributes</param>
        /// <returns>Selected product variant attributes</returns>
        public virtual IList<Product_ProductAttribute_Mapping> ParseProductVariantAttributes(string attributes)
        {
            var pva = new List<Product_ProductAttribute_Mapping>();
            // One database lookup per parsed id, in document order.
            var ids = ParseProductAttributeMappingIds(attributes);
            foreach (int id in ids)
            {
                var attribute = GetProductVariantAttributeById(id);
                // GetProductVariantAttributeById returns null only for id 0; for an id with no row
                // it returns an empty mapping whose Id is 0, and that object is added here.
                if (attribute != null)
                {
                    pva.Add(attribute);
                }
            }
            return pva;
        }
        /// <summary>
        /// Gets a product variant attribute
        /// </summary>
        /// <param name="productAttributeId">Product variant attribute identifier</param>
        /// <returns>Product variant attribute</returns>
        public virtual Product_ProductAttribute_Mapping GetProductVariantAttributeById(int productAttributeId)
        {
            // Id 0 is treated as "no mapping" and never queried.
            if (productAttributeId == 0)
                return null;

            // The projection reads the mapping with its attribute, product and value navigations
            // in one query, so the copy below needs no lazy loading.
            var query = (from z in en.Product_ProductAttribute_Mapping
                         where z.Id == productAttributeId
                         select new
                         {
                           _ProductAttributeValues=  z.ProductAttributeValues,
                            ProductVariantId= z.ProductId,
                            z.ProductAttributeId,
                            z.TextPrompt,
                            z.IsRequired,
                            z.DisplayOrder,
                            z.AttributeControlTypeId,
                            z.ProductAttribute,
                               ProductVariant=  z.Product,
                            z.ProductAttributeValues,
                            z.Id
                         }).ToList();
            // The result is a new object that en does not track, so changing it saves nothing;
            // when no row matches, it is returned with default fields and Id 0.
            Product_ProductAttribute_Mapping tmpPVMap = new Product_ProductAttribute_Mapping();
            foreach (var i in query)
            {
                tmpPVMap.ProductId= i.ProductVariantId;
                tmpPVMap.ProductAttributeId=i.ProductAttributeId;
                tmpPVMap.TextPrompt=i.TextPrompt;
                tmpPVMap.IsRequired = i.IsRequired;
                tmpPVMap.DisplayOrder = i.DisplayOrder;
                tmpPVMap.AttributeControlTypeId = i.AttributeControlTypeId;
                tmpPVMap.ProductAttribute = i.ProductAttribute;
                tmpPVMap.Product = i.ProductVariant;
                // ProductAttributeValues from the projection is not copied, so the returned
                // mapping carries only the fields set above.
                tmpPVMap.Id = i.Id;
            }
            return tmpPVMap;
        }
        /// <summary>
        /// Parse values
        /// </summary>
        /// <param name="attributes">Attributes</param>
        /// <param name="ProductAttributeMappingId">Product variant attribute identifier</param>
        /// <returns>Values</returns>
        public virtual IList<string> ParseValues(string attributes, int ProductAttributeMappingId)
        {
            // Null, empty or malformed XML makes LoadXml throw, which the catch below turns into
            // an empty list.
            var selectedValues = new List<string>();
            try
            {
                var xmlDoc = new XmlDocument();
                xmlDoc.XmlResolver = null;
                xmlDoc.LoadXml(attributes);

                var nl = xmlDoc.SelectNodes(@"//Attributes/ProductVariantAttribute");
                foreach (XmlNode node in nl)
                {
                    if (node.Attributes != null && node.Attributes["ID"] != null)
                    {
                        string str1 = node.Attributes["ID"].InnerText.Trim();
                        int id = 0;
                        if (int.TryParse(str1, out id))
                        {
                            if (id == ProductAttributeMappingId)
                            {
                                // The path is relative to the matched node, so only Value elements
                                // directly under its ProductVariantAttributeValue children are
                                // read.
                                var nl2 = node.SelectNodes(@"ProductVariantAttributeValue/Value");
                                foreach (XmlNode node2 in nl2)
                                {
                                    string value = node2.InnerText.Trim();
                                    // Values are stored trimmed; repeated values stay in the list,
                                    // so counts in AreProductAttributesEqual include duplicates.
                                    selectedValues.Add(value);
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception)
            {
            }
            return selectedValues;
        }
        /// <summary>
        /// Add product variant attribute XML
        /// </summary>
        /// <param name="attributes">Attributes</param>
        /// <param name="pva">Product attribute</param>
        /// <param name="value">Value</param>
        /// <returns>Attributes</returns>
        public virtual string AddProductAttribute(string attributes, ProductAttribute pva, string value)
        {
            string result = string.Empty;
            try
            {
                var xmlDoc = new XmlDocument();
                xmlDoc.XmlResolver = null;
                // An empty input starts a new document with an Attributes root; otherwise the
                // existing XML is loaded and extended.
                if (String.IsNullOrEmpty(attributes))
                {
                    var element1 = xmlDoc.CreateElement("Attributes");
                    xmlDoc.AppendChild(element1);
                }
                else
                {
                    xmlDoc.LoadXml(attributes);
                }
                // If loaded XML has no Attributes element, rootElement is null and appending a new
                // ProductAttribute below throws, which the catch turns into an empty string.
                var rootElement = (XmlElement)xmlDoc.SelectSingleNode(@"//Attributes");

                XmlElement pvaElement = null;
                //find existing
                var nl1 = xmlDoc.SelectNodes(@"//Attributes/ProductAttribute");

                foreach (XmlNode node1 in nl1)
                {
                    if (node1.Attributes != null && node1.Attributes["ID"] != null)
                    {
                        string str1=node1.Attributes["ID"].InnerText.Trim();
                        int id = 0;
                        if (int.TryParse(str1, out id))
                        {
                            if (id == pva.Id)
                            {
                                pvaElement = (XmlElement)node1;
                                break;
                            }
                        }
                    }
                }

                //create new one if not found
                if (pvaElement == null)
                {
                    pvaElement = xmlDoc.CreateElement("ProductAttribute");
                    pvaElement.SetAttribute("ID", pva.Id.ToString());
                    rootElement.AppendChild(pvaElement);
                }

                // Every call appends a new value element, so adding "Red" twice for the same
                // attribute stores it twice.
                var pvavElement = xmlDoc.CreateElement("ProductAttributeValue");
                pvaElement.AppendChild(pvavElement);

                var vElement = xmlDoc.CreateElement("Value");
                // InnerText escapes markup characters such as < and &, so any text value can be
                // stored.
                vElement.InnerText = value;
                pvavElement.AppendChild(vElement);

                result = xmlDoc.OuterXml;
            }
            catch (Exception)
            {
            }
            // Returns the full updated XML, or an empty string if anything failed, including a
            // null pva or malformed input XML.
            return result;
        }

       

        public void UpdateProductVariantAttributeCombinationById(int Id, string attrXML, bool OUtofStockOrders, int StockQty, string ERPItem)
        {

            // An unknown ID is ignored without an error.
            var model = (from z in en.ProductVariantAttributeCombinations
                         where z.Id == Id
                         select z).SingleOrDefault();

            if (model != null)
            {
                model.AttributesXml = attrXML;
                model.AllowOutOfStockOrders = OUtofStockOrders;
                model.StockQuantity = StockQty;
                model.ERPItem = ERPItem;

                en.SaveChanges();
            }
        }

        public void InsertToProductVariantAttributeCombination(ProductVariantAttributeCombination p)
        {
            en.ProductVariantAttributeCombinations.AddObject(p);
            en.SaveChanges();
        }

        /// <summary>
        /// Finds a product variant attribute combination by attributes stored in XML 
        /// </summary>
        /// <param name="productVariant">Product variant</param>
        /// <param name="attributesXml">Attributes in XML format</param>
        /// <returns>Found product variant attribute combination</returns>
        public virtual List<ProductVariantAttributeCombination> FindProductVariantAttributeCombinationExact(ProductVariant productVariant, string attributesXml)
        {
            // The match is on the raw XML text after trimming its ends. Element order, inner
            // whitespace and case must all be identical. For a comparison by content, use
            // FindProductVariantAttributeCombination.
            var query = (from z in en.ProductVariantAttributeCombinations
                         where z.ProductVariantId == productVariant.Id
                             && z.AttributesXml.Trim() == attributesXml.Trim()
                         select z).ToList();

            return query;
        }

        /// <summary>
        /// Adds an attribute
        /// </summary>
        /// <param name="attributes">Attributes</param>
        /// <param name="pva">Product variant attribute</param>
        /// <param name="value">Value</param>
        /// <returns>Attributes</returns>
        public virtual string AddProductAttribute(string attributes, ProductVariantAttribute pva, string value)
        {
            string result = string.Empty;
            try
            {
                var xmlDoc = new XmlDocument();
                xmlDoc.XmlResolver = null;

                // When the input is empty, a new document is started with an Attributes root.
                if (string.IsNullOrEmpty(attributes))
                {
                    var element1 = xmlDoc.CreateElement("Attributes");
                    xmlDoc.AppendChild(element1);
                }
                else
                {
                    xmlDoc.LoadXml(attributes);
                }
                // If the loaded XML has no Attributes element, rootElement is null. Adding a new
                // attribute element then throws, and the method returns an empty string.
                var rootElement = (XmlElement)xmlDoc.SelectSingleNode(@"//Attributes");

                XmlElement pvaElement = null;
                //find existing
                var nodeList1 = xmlDoc.SelectNodes(@"//Attributes/ProductVariantAttribute");
                foreach (XmlNode node1 in nodeList1)
                {
                    if (node1.Attributes != null && node1.Attributes["ID"] != null)
                    {
                        string str1 = node1.Attributes["ID"].InnerText.Trim();
                        int id = 0;
                        if (int.TryParse(str1, out id))
                        {
                            // If an element already exists for this attribute ID, it is reused, so
                            // the new value becomes one more value under it.
                            if (id == pva.Id)
                            {
                                pvaElement = (XmlElement)node1;
                                break;
                            }
                        }
                    }
                }

                //create new one if not found
                if (pvaElement == null)
                {
                    pvaElement = xmlDoc.CreateElement("ProductVariantAttribute");
                    pvaElement.SetAttribute("ID", pva.Id.ToString());
                    rootElement.AppendChild(pvaElement);
                }

                // A new value element is always appended. Calling this twice with the same value
                // stores it twice.
                var pvavElement = xmlDoc.CreateElement("ProductVariantAttributeValue");

                pvaElement.AppendChild(pvavElement);

                var valueElement = xmlDoc.CreateElement("Value");
                valueElement.InnerText = value;
                pvavElement.AppendChild(valueElement);

                // Any failure along the way leaves the result as an empty string, and the input
                // XML is lost rather than returned unchanged.
                result = xmlDoc.OuterXml;
            }
            catch (Exception)
            {
            }
            return result;
        }

        /// <summary>
        /// Every combination of the values of the named attributes of the variants with this SKU,
        /// one row per combination: slot N holds attribute N (its mapping id, attribute id and
        /// name) and the value chosen for it. A named attribute the variant lacks, or one without
        /// values, leaves its slot empty (AttrId 0); a variant with none of them gives no row. At
        /// most eight attributes fill slots.
        /// </summary>
        public List<clsAttrCombination> Get_AttrCombinations(string sku, params string[] attrNames)
        {
            List<clsAttrCombination> result = new List<clsAttrCombination>();
            var variants = en.ProductVariants.Where(v => v.Sku == sku).Select(v => v.Id).ToList();
            foreach (int pvid in variants)
            {
                // One entry per slot: the mapping with its attribute and values, or null.
                var slots = new List<Tuple<ProductVariant_ProductAttribute_Mapping, List<ProductVariantAttributeValue>>>();
                foreach (string attrName in attrNames.Take(8))
                {
                    var map = en.ProductVariant_ProductAttribute_Mapping
                                .Where(m => m.ProductVariantId == pvid && m.ProductAttribute.Name == attrName)
                                .FirstOrDefault();
                    List<ProductVariantAttributeValue> values = map == null
                        ? new List<ProductVariantAttributeValue>()
                        : en.ProductVariantAttributeValues.Where(z => z.ProductVariantAttributeId == map.Id).OrderBy(z => z.DisplayOrder).ThenBy(z => z.Id).ToList();
                    slots.Add(Tuple.Create(values.Count == 0 ? null : map, values));
                }
                if (slots.Any(z => z.Item1 != null))
                    AddAttrCombinations(result, sku, pvid, slots, new ProductVariantAttributeValue[slots.Count], 0);
            }
            return result;
        }

        private static void AddAttrCombinations(List<clsAttrCombination> result, string sku, int pvid,
            List<Tuple<ProductVariant_ProductAttribute_Mapping, List<ProductVariantAttributeValue>>> slots, ProductVariantAttributeValue[] chosen, int slot)
        {
            if (slot < slots.Count && slots[slot].Item1 != null)
            {
                foreach (var value in slots[slot].Item2)
                {
                    chosen[slot] = value;
                    AddAttrCombinations(result, sku, pvid, slots, chosen, slot + 1);
                }
                return;
            }
            if (slot < slots.Count)
            {
                AddAttrCombinations(result, sku, pvid, slots, chosen, slot + 1);
                return;
            }
            clsAttrCombination combo = new clsAttrCombination { SKU = sku, PVID = pvid };
            for (int i = 0; i < slots.Count; i++)
            {
                var map = slots[i].Item1;
                if (map == null)
                    continue;
                string n = (i + 1).ToString();
                typeof(clsAttrCombination).GetProperty("PVAVMapId" + n).SetValue(combo, map.Id, null);
                typeof(clsAttrCombination).GetProperty("AttrId" + n).SetValue(combo, map.ProductAttributeId, null);
                typeof(clsAttrCombination).GetProperty("AttrName" + n).SetValue(combo, map.ProductAttribute.Name, null);
                typeof(clsAttrCombination).GetProperty("AttrValueId" + n).SetValue(combo, chosen[i].Id, null);
                typeof(clsAttrCombination).GetProperty("AttrValueName" + n).SetValue(combo, chosen[i].Name, null);
            }
            result.Add(combo);
        }

        public int LoadAttributesToProducts(int displayorder, bool IsRequired, string hdnsku, string hdnattr, string textprompt, int controlType)
        {
            // FirstOrDefault gives 0 when the SKU is not found. The mapping is then saved with
            // variant ID 0 rather than failing here.
            var tmpSKUId = (from z in en.ProductVariants
                            where z.Sku == hdnsku
                            select z.Id).FirstOrDefault();

            // The attribute is found by name. If no attribute has that name, its ID is 0. If
            // several do, the first one is used.
            var tmpAttrID = (from z in en.ProductAttributes
                             where z.Name == hdnattr
                             select z.Id).FirstOrDefault();

            ProductVariant_ProductAttribute_Mapping tmpModel = new ProductVariant_ProductAttribute_Mapping()
             {
                 DisplayOrder = displayorder,
                 IsRequired = IsRequired,
                 ProductAttributeId = tmpAttrID,
                 ProductVariantId = tmpSKUId,
                 TextPrompt = textprompt,
                 AttributeControlTypeId = controlType
             };

            en.ProductVariant_ProductAttribute_Mapping.AddObject(tmpModel);
            en.SaveChanges();

            return tmpModel.Id;
        }

        public int LoadAttributesDetailsToProducts(int displayorder, bool IsPreSelected, string AttrName, string hdnsku, string hdnattr, decimal priceadj, decimal weightadj)
        {
            var tmpAttrID = (from z in en.ProductAttributes
                             where z.Name == hdnattr
                             select z.Id).FirstOrDefault();

            var tmpSKUId = (from z in en.ProductVariants
                            where z.Sku == hdnsku
                            select z.Id).FirstOrDefault();

            ProductVariantAttributeValue tmpModel = new ProductVariantAttributeValue()
            {
                DisplayOrder = displayorder,
                IsPreSelected = IsPreSelected,
                Name = AttrName,
                PriceAdjustment = priceadj,
                WeightAdjustment = weightadj,
            };
            // The value's owning mapping is found through the SKU and attribute name. If no
            // mapping exists, the ID is 0.
            tmpModel.ProductVariantAttributeId = (from z in en.ProductVariant_ProductAttribute_Mapping
                                                  where z.ProductVariantId == tmpSKUId
                                                  && z.ProductAttributeId == tmpAttrID
                                                  select z.Id).FirstOrDefault();

            en.ProductVariantAttributeValues.AddObject(tmpModel);
            en.SaveChanges();

            // This returns the mapping's ID, not the ID of the new value row.
            return tmpModel.ProductVariantAttributeId;
        }
    }
}
