/*
 * Reads and writes specification attributes, their options and the rows that link an option to a
 * product, all through one nopEntities context held for the life of the instance. The records form
 * a chain: an option carries its attribute's Id and a product mapping carries an option's Id. So
 * when later steps find their parents by name, LoadSpecifications must run before
 * LoadSpecificationDetails, and that must run before LoadSpecificationProductDetails. Every write
 * calls SaveChanges at once, and the insert-style methods return the Id of the new row. Lookups
 * return lists that are empty when nothing matches.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL {
    public class svcSpecifications {
        /// <summary>
        /// Shared context: every entity read here stays tracked by it, so a later SaveChanges in
        /// any method also persists changes made to those objects.
        /// </summary>
        nopEntities en = new nopEntities();
        SpecificationAttribute spec = new SpecificationAttribute();




        public List<SpecificationAttribute> GetSpecAttributeByName(string specName) {
            var v = en.SpecificationAttributes.Where(z => z.Name == specName).ToList();
            return v;
        }

        public List<Product_SpecificationAttribute_Mapping> GetProductSpecificationMapping(int pid, int saoid)
        {
            var q = en.Product_SpecificationAttribute_Mapping.Where(query => query.ProductId == pid && query.SpecificationAttributeOptionId == saoid).ToList();
            return q;
        }
       
        public List<SpecificationAttributeOption> GetSpecificationAttributeOptionByAttrIdAttrName(int AttrId, string AttrValue)
        {
            // Both sides are trimmed, so a value of " Red " matches a stored "Red";
            // GetSpecificationAttributeOption below compares names exactly instead.
            var v = en.SpecificationAttributeOptions.Where(sa => sa.SpecificationAttributeId == AttrId && sa.Name.Trim() == AttrValue.Trim()).ToList();
            return v;
        }


        /// <summary>
        /// Counts mapping rows for the product; a product with no specifications gives 0.
        /// </summary>
        public int CountSpecsForProduct(int Pid) {
            var ret = en.Product_SpecificationAttribute_Mapping.Where(z => z.ProductId == Pid).Count();
            return ret;
        }

        /// <summary>
        /// Builds one grid row per attribute, sorted by name, with the option columns set to "0"
        /// and an empty name; attribute 7 named Color becomes ("7", "Color", "0", "").
        /// </summary>
        public List<clsProdSpec> GetSpecificationAttributesForGrid()
        {
            var q = en.SpecificationAttributes.Select(z => z).OrderBy(c => c.Name).ToList();
            List<clsProdSpec> prodSpecList = new List<clsProdSpec>();
            foreach(SpecificationAttribute sa in q)
                {
                    clsProdSpec spec = new clsProdSpec();
                    spec.Id = "0";
                    spec.SpecificationAttributeId = sa.Id.ToString();
                    spec.SpecificationAttributeName = sa.Name;
                    spec.SpecificationAttributeOptionId = "0";
                    spec.SpecificationAttributeOptionName = "";
                    prodSpecList.Add(spec);
                   }
       return prodSpecList;
    
   }

        /// <summary>
        /// The product's specifications as grid rows, sorted by attribute name: for each mapped
        /// option its attribute and option. With includeUnmapped the attributes the product has no
        /// option of follow as rows like those of GetSpecificationAttributesForGrid, so every
        /// attribute can be given a value.
        /// </summary>
        public List<clsProdSpec> GetProductSpecsByProductId(int pid, bool includeUnmapped)
        {
            var mapped = (from m in en.Product_SpecificationAttribute_Mapping
                          join o in en.SpecificationAttributeOptions on m.SpecificationAttributeOptionId equals o.Id
                          join a in en.SpecificationAttributes on o.SpecificationAttributeId equals a.Id
                          where m.ProductId == pid
                          orderby a.Name
                          select new { m.Id, AttrId = a.Id, AttrName = a.Name, OptionId = o.Id, OptionName = o.Name }).ToList();
            List<clsProdSpec> prodSpecList = new List<clsProdSpec>();
            foreach (var i in mapped)
            {
                prodSpecList.Add(new clsProdSpec { Id = i.Id.ToString(), SpecificationAttributeId = i.AttrId.ToString(), SpecificationAttributeName = i.AttrName,
                                                   SpecificationAttributeOptionId = i.OptionId.ToString(), SpecificationAttributeOptionName = i.OptionName });
            }
            if (includeUnmapped)
            {
                List<int> mappedAttrIds = mapped.Select(i => i.AttrId).ToList();
                foreach (clsProdSpec spec in GetSpecificationAttributesForGrid())
                {
                    if (!mappedAttrIds.Contains(Convert.ToInt32(spec.SpecificationAttributeId)))
                        prodSpecList.Add(spec);
                }
            }
            return prodSpecList;
        }
        
        public int LoadSpecifications(string name,int Displayorder) {
            SpecificationAttribute spec = new SpecificationAttribute();
            spec.Name = name;
            spec.DisplayOrder = Displayorder;
            en.SpecificationAttributes.Add(spec);
            en.SaveChanges();
            // The Id is read after SaveChanges, so any key the store generated is returned.
            return (spec.Id);
        }

        public List<SpecificationAttributeOption> GetSpecificationAttributeOption(int saId, string specName) {
            var v = en.SpecificationAttributeOptions.Where(z => z.Name == specName && z.SpecificationAttributeId == saId).ToList();
            return v;
        }

        public void UpdateSpecificationAttributeOptionById(int saoID, string value, int displayorder ){
            SpecificationAttributeOption sao = new SpecificationAttributeOption();
            // SingleOrDefault gives null when no option has this Id, so the option must exist
            // before the call; only the name is changed.
            sao = en.SpecificationAttributeOptions.Where(z => z.Id == saoID).SingleOrDefault();
            sao.Name = value;
            en.SaveChanges();            
        }

        public void DeleteSpecificationAttributeOptionById(int saoID) { 
            
            SpecificationAttributeOption sao = new SpecificationAttributeOption();
            sao = en.SpecificationAttributeOptions.Where(z => z.Id == saoID).SingleOrDefault();
            en.SpecificationAttributeOptions.Remove(sao);
            en.SaveChanges();
        }
        public void DeleteProduct_SpecificationAttribute_MappingByProductIdSaoId(int Pid,int saoID)
        {

            Product_SpecificationAttribute_Mapping sao = new Product_SpecificationAttribute_Mapping();
            // At most one mapping may exist per product and option pair; SingleOrDefault throws
            // when it finds two or more.
            sao = en.Product_SpecificationAttribute_Mapping.Where(z => z.ProductId== Pid && z.SpecificationAttributeOptionId== saoID).SingleOrDefault();
            en.Product_SpecificationAttribute_Mapping.Remove(sao);
            en.SaveChanges();
        }


        public int LoadSpecificationDetails(string specName, string specDetail, int Displayorder) {
            SpecificationAttributeOption spec = new SpecificationAttributeOption();
            // The parent attribute is found by name, taking the first match; when no attribute has
            // that name the Id is 0, so the attribute should be loaded first.
            spec.SpecificationAttributeId = en.SpecificationAttributes.Where(z => z.Name == specName).Select(z => z.Id).FirstOrDefault();
            spec.Name = specDetail;
            spec.DisplayOrder = Displayorder;  
            en.SpecificationAttributeOptions.Add(spec);
            en.SaveChanges();
            return (spec.Id);
        }


        /// <summary>
        /// Links an option to a product using Ids the caller already has;
        /// LoadSpecificationProductDetails below is the form that finds them by SKU and names.
        /// </summary>
        public int LoadSpecificationProductDetailMap(int Pid, int saoId, int Displayorder
            , bool AllowFiltering, bool ShowOnProductPage, string CustomValue, int AttributeTypeId) {
            Product_SpecificationAttribute_Mapping spec = new Product_SpecificationAttribute_Mapping();
            spec.ProductId = Pid;
            spec.SpecificationAttributeOptionId = saoId;
            spec.AllowFiltering = AllowFiltering;
            spec.ShowOnProductPage = ShowOnProductPage;
            spec.DisplayOrder = Displayorder;
            spec.CustomValue = CustomValue;
            spec.AttributeTypeId=AttributeTypeId; 
            en.Product_SpecificationAttribute_Mapping.Add(spec);
            en.SaveChanges();
            return (spec.Id);
        }

        public int LoadSpecificationProductDetails(string specDetail, int Displayorder
            , string hdnSku, string hdnSpecDetail, string hdnSpecName
            , bool AllowFiltering, bool ShowOnProductPage, string CustomValue, int AttributeTypeId) {
            Product_SpecificationAttribute_Mapping spec = new Product_SpecificationAttribute_Mapping();
            // Each lookup takes the first match and yields 0 when nothing matches.
            spec.ProductId = en.Products.Where(z => z.Sku == hdnSku).Select(z => z.Id).FirstOrDefault();
            int tmpSpecID = en.SpecificationAttributes.Where(z => z.Name == hdnSpecName).Select(z => z.Id).FirstOrDefault();
            // The option is looked up within the attribute found above, so an option name such as
            // Large that exists under two attributes resolves to the one under hdnSpecName.
            spec.SpecificationAttributeOptionId = en.SpecificationAttributeOptions.Where(z => z.Name == hdnSpecDetail && z.SpecificationAttributeId == tmpSpecID).Select(z => z.Id).FirstOrDefault();
            spec.AllowFiltering = AllowFiltering;
            spec.ShowOnProductPage = ShowOnProductPage;
            spec.DisplayOrder = Displayorder;
            spec.CustomValue = CustomValue;
            spec.AttributeTypeId = AttributeTypeId; 
            en.Product_SpecificationAttribute_Mapping.Add(spec);
            en.SaveChanges();
            return (spec.Id);
        }

        public void DeleteAllSpecificationAttributes() {
            // Loads every attribute, then removes and saves one at a time, so each deletion is
            // committed before the next starts.
            var allspec = en.SpecificationAttributes.Select(o => o).ToList();
            if(allspec!=null)
                foreach (var item in allspec) {
                    var tmp = allspec.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.SpecificationAttributes.Remove(tmp);
                    en.SaveChanges();
                }
        } 
        public void DeleteAllSpecificationAttributeOptions() {
            // Same pattern as DeleteAllSpecificationAttributes, over every option row.
            var allspecoptions = en.SpecificationAttributeOptions.Select(o => o).ToList();
            if(allspecoptions!=null)
                foreach (var item in allspecoptions) {
                    var tmp = allspecoptions.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.SpecificationAttributeOptions.Remove(tmp);
                    en.SaveChanges();
                }
        }
        public void DeleteAllProduct_SpecificationAttribute_Mapping() {
            // Same pattern, over every product mapping row.
            var allspecsProduct = en.Product_SpecificationAttribute_Mapping.Select(o => o).ToList();
            if(allspecsProduct!=null)
                foreach (var item in allspecsProduct) {
                    var tmp = allspecsProduct.Where(i => i.Id == item.Id).SingleOrDefault();
                    en.Product_SpecificationAttribute_Mapping.Remove(tmp);
                    en.SaveChanges();
                }
        }


        /// <summary>
        /// Adds a caller-built option as is, saves it and returns its Id; the object stays tracked
        /// by the shared context.
        /// </summary>
        public int InsertSpecificationAttributeOption(SpecificationAttributeOption sao)
        {
            en.SpecificationAttributeOptions.Add(sao);
            en.SaveChanges();
            return (sao.Id);
        }
  
        public int InsertProduct_SpecificationAttribute_Mapping(Product_SpecificationAttribute_Mapping sam) {
            en.Product_SpecificationAttribute_Mapping.Add(sam);
            en.SaveChanges();
            return (sam.Id);
        }

        /// <summary>
        /// Saving specificaiton attribute to products
        /// </summary>
        /// <param name="specDetail">Specification name</param>
        /// <param name="Displayorder">Specification attribute index</param>
        /// <param name="hdnSku">hidden specification sku number</param>
        /// <param name="hdnSpecDetail">hidden attribute sku number</param>
        /// <param name="hdnSpecName">hidden sku product attribute name</param>
        /// <param name="AllowFiltering">filter options</param>
        /// <param name="ShowOnProductPage">show or hide attribute options on product page</param>
        /// <returns>Returns the id of the new mapping</returns>
        public int LoadSpecificationProductDetails(string specDetail, int Displayorder, string hdnSku, string hdnSpecDetail, string hdnSpecName, bool AllowFiltering, bool ShowOnProductPage)
        {
            var entity = new Product_SpecificationAttribute_Mapping();
            
            // The product is found through its variant SKU; an unknown SKU yields product id 0.
            entity.ProductId = en.ProductVariants.Where(z => z.Sku == hdnSku).Select(z => z.Product.Id).FirstOrDefault();
            // The group is looked up by name first so the option lookup below can be narrowed to
            // it; options with the same name in other groups are not picked.
            var tmpSpecID = en.SpecificationAttributes.Where(z => z.Name == hdnSpecName).Select(z => z.Id).FirstOrDefault();
            // If either the group or the option is missing this falls back to 0.
            entity.SpecificationAttributeOptionId = en.SpecificationAttributeOptions.Where(z => z.Name == hdnSpecDetail && z.SpecificationAttributeId == tmpSpecID).Select(z => z.Id).FirstOrDefault();
            entity.AllowFiltering = AllowFiltering;
            entity.ShowOnProductPage = ShowOnProductPage;
            entity.DisplayOrder = Displayorder;
            en.Product_SpecificationAttribute_Mapping.AddObject(entity);
            en.SaveChanges();
            return entity.Id;

        }
        }

    }
