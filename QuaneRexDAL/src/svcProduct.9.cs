/*
 * Gives data access through the nopEntities Entity Framework context, using its
 * AddObject/DeleteObject API, for products, product variants, related products, pictures and their
 * product mappings, downloads, manufacturers and their mappings, tier prices and URL slug records.
 * Every method except GetProductDataByProductID works through the one context held in en. Entities
 * read by one call therefore stay tracked, and any later SaveChanges on the same instance writes
 * edits made to them. Most methods first set the context's command timeout; the slug methods do
 * not, and use whatever an earlier call left. Reads are materialized with ToList, and bulk deletes
 * load the rows first and then delete and save them one at a time.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.ComponentModel;
using System.Data.Sql;
using QuaneRex.Helpers;

namespace QuaneRex.DAL
{
    /// <summary>
    /// One instance owns one context in en, so a caller that reads rows and then updates them must
    /// make both calls on the same instance for the updates to reach the rows it read.
    /// </summary>
    public class svcProduct
    {
        // use entities

        private nopEntities en = new nopEntities();
        private Product dal = new Product();
        /// <summary>
        /// Assigned to the context's CommandTimeout, which Entity Framework reads in seconds, so
        /// 6000 lets a single command run for up to 100 minutes before it is abandoned.
        /// </summary>
        private int commandTimeout = 6000;

        public svcProduct()
        {

        }

        /// <summary>
        /// Returns every product row, deleted or not, as entities tracked by the shared context.
        /// </summary>
        public List<Product> GetAllProductData()
        {
            en.CommandTimeout = commandTimeout;

            var results = en.Products.Select(z => z);
            return results.ToList();

        }


        /// <summary>
        /// Finds products whose Name equals tmpCriteria exactly and whose Deleted flag equals
        /// chkDeleted. It returns new Product objects that carry only Name and Id. Because they are
        /// built here rather than loaded, the context does not track them, so changing them and
        /// then calling UpdateProductQuery writes nothing.
        /// </summary>
        public List<Product> GetDataOrderByProductNameEquals(bool chkDeleted, string tmpCriteria)
        {
            en.CommandTimeout = commandTimeout;
            // Projecting to Name and Id makes the query fetch only those two columns.
            var results = from z in en.Products where z.Deleted == chkDeleted && z.Name.Equals(tmpCriteria) orderby z.Name select new { z.Name, z.Id };
            // Distinct compares the Name/Id pair, so two products that share a name but have
            // different ids both remain.
            var results2 = results.Distinct().Select(h => new { h.Name, h.Id });

            List<Product> results3 = new List<Product>();
            // Enumerating results2 here is what sends the query to the database.
            foreach(var r2 in results2)
            {
                Product p = new Product();
                p.Name = r2.Name;
                p.Id = r2.Id;
                results3.Add(p);
            }

            return results3;

        }


        /// <summary>
        /// Works like GetDataOrderByProductNameEquals, but searches only among the 50 products with
        /// the lowest Id.
        /// </summary>
        public List<Product> GetDataOrderByProductNameNLEquals(bool chkDeleted, string tmpCriteria)
        {
            en.CommandTimeout = commandTimeout;
            // The 50 lowest product ids are loaded into memory first and then sent back as an IN
            // filter. Example: with ids 1 through 200, a product with Id 73 and a matching name is
            // not returned, because only ids 1 through 50 are kept.
            var query50 = (from o in en.Products orderby o.Id select o.Id).Take(50).ToList();

            var results = from z in en.Products where query50.Contains(z.Id) && z.Deleted == chkDeleted && z.Name.Equals(tmpCriteria) orderby z.Name select new { z.Name, z.Id };
            var results2 = results.Distinct().Select(h => new { h.Name, h.Id });

            List<Product> results3 = new List<Product>();
            foreach (var r2 in results2)
            {
                Product p = new Product();
                p.Name = r2.Name;
                p.Id = r2.Id;
                results3.Add(p);
            }

            return results3;

        }

        /// <summary>
        /// Joins products to their variants and keeps the products that have a variant whose Sku
        /// equals tmpSku. The join yields one row per matching variant, so a product with two
        /// variants carrying the same Sku appears twice in the list.
        /// </summary>
        public List<Product> GetProductDataBySku(string tmpSku)
        {
            en.CommandTimeout = commandTimeout;
            var results = en.Products.Join(en.ProductVariants, z => z.Id, v => v.ProductId, (z, v) => new { z, v }).Where(h => h.v.Sku == tmpSku);

            return results.Select(h => h.z).ToList();

        }

        /// <summary>
        /// Queries a fresh context c instead of en, so the returned products are tracked by c.
        /// Edits made to them are not written by any SaveChanges call this service makes on en.
        /// </summary>
        public List<Product> GetProductDataByProductID(int pid)
        {
            nopEntities c = new nopEntities();
            c.CommandTimeout = commandTimeout;

            var results = from z in c.Products where z.Id == pid orderby z.Name select z;
            return results.ToList();

        }

        /// <summary>
        /// Deletes every product. Rows are loaded first, then each is deleted and saved on its own,
        /// which costs one database round trip per row. If a save fails partway, the rows already
        /// saved stay deleted.
        /// </summary>
        public void DeleteAllProducts()
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.Products select o;
            List<Product> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }


        /// <summary>
        /// Deletes the product with Id pid; if no product matches, the loop does nothing.
        /// </summary>
        public void DeleteProductByProductID(int pid)
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.Products where o.Id == pid select o;
            List<Product> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }

        /// <summary>
        /// Removes variants whose ProductId is not the Id of any product. All product ids are
        /// loaded into memory first and sent back as a NOT IN list, so this query grows with the
        /// number of products.
        /// </summary>
        public void DeleteVariantsWithNoProducts()
        {
            en.CommandTimeout = commandTimeout;

            var ProductList = en.Products.Select(pr => pr.Id).ToList();

            var results1 = from o in en.ProductVariants where !ProductList.Contains(o.ProductId) select o;
            List<ProductVariant> product = results1.ToList();

            if (product != null)
            {
                foreach (var row in product)
                {
                    en.DeleteObject(row);
                    en.SaveChanges();
                }
            }

        }

        /// <summary>
        /// Handles the opposite case: it deletes products that no variant points to, checking each
        /// product Id against every variant ProductId loaded into memory. Example: if variants
        /// point only to products 1 and 3, product 2 is deleted.
        /// </summary>
        public void DeleteProductsWithNoVariants()
        {
            en.CommandTimeout = commandTimeout;

            var VariantList = en.ProductVariants.Select(vr => vr.ProductId).ToList();

            var results1 = from o in en.Products where !VariantList.Contains(o.Id) select o;
            List<Product> product = results1.ToList();

            if (product != null)
            {
                foreach (var row in product)
                {
                    en.DeleteObject(row);
                    en.SaveChanges();
                }
            }

        }



        /// <summary>
        /// Adds model to the context and saves it at once. It then returns model.Id as it stands
        /// after the save, which is where a key generated by the database appears.
        /// </summary>
        public int InsertProductQuery(Product model)
        {
            en.CommandTimeout = commandTimeout;

            en.Products.AddObject(model);
            en.SaveChanges();
            return model.Id;
        }

        /// <summary>
        /// Commits every change the shared context is tracking. An edit is saved only if it was
        /// made, before this call, to an entity loaded through this same instance.
        /// </summary>
        public void UpdateProductQuery(Product model)
        {
            en.CommandTimeout = commandTimeout;
            en.SaveChanges();
            
        }

        public void UpdateProductQueryByName(Product model, string name)
        {
        }

        /// <summary>
        /// Overwrites, from model, the product that owns the variant with Sku tmpSku.
        /// SingleOrDefault throws if the join yields more than one row. If no row matches it
        /// returns null, and setting Name then throws NullReferenceException before anything is
        /// saved.
        /// </summary>
        public void UpdateProductQueryBySKU(Product model, string tmpSku)
        {
            en.CommandTimeout = commandTimeout;

            Product zz = (en.Products.Join(en.ProductVariants, z => z.Id, v => v.ProductId, (z, v) => new { z, v }).Where(h => h.v.Sku == tmpSku).Select(h => h.z)).SingleOrDefault<Product>();

            zz.Name = model.Name;

            zz.ShortDescription = model.ShortDescription;
            zz.FullDescription = model.FullDescription;
            // Unlike UpdateProductQueryByID, several fields here do not come from model:
            // AdminComment is cleared, both review totals are reset to zero, and the product is
            // forced to published and not deleted.
            zz.AdminComment = "";
            zz.SubjectToAcl = model.SubjectToAcl;
            zz.ProductTemplateId = model.ProductTemplateId;

            zz.ShowOnHomePage = model.ShowOnHomePage;
            zz.MetaKeywords = model.MetaKeywords;
            zz.MetaDescription = model.MetaDescription;
            zz.MetaTitle = model.MetaTitle;
            zz.AllowCustomerReviews = model.AllowCustomerReviews;
            zz.ApprovedRatingSum = 0;
            zz.ApprovedTotalReviews = 0;
            zz.Published = true;
            zz.Deleted = false;
            zz.CreatedOnUtc = model.CreatedOnUtc;
            zz.UpdatedOnUtc = model.UpdatedOnUtc;

            en.SaveChanges();

        }

        /// <summary>
        /// Copies every listed field of model onto the product with Id pid and saves. Fields not
        /// listed, such as Id, keep their stored values. If pid does not exist, zz is null and the
        /// first assignment throws.
        /// </summary>
        public void UpdateProductQueryByID(Product model, int pid)
        {

            en.CommandTimeout = commandTimeout;

            Product zz = (en.Products.Where(z => z.Id == pid)).SingleOrDefault<Product>();

            zz.Name = model.Name;
            zz.ShortDescription = model.ShortDescription;
            zz.FullDescription = model.FullDescription;
            zz.AdminComment = model.AdminComment;
            zz.ProductTemplateId = model.ProductTemplateId;

            zz.ShowOnHomePage = model.ShowOnHomePage;
            zz.MetaKeywords = model.MetaKeywords;
            zz.MetaDescription = model.MetaDescription;
            zz.SubjectToAcl = model.SubjectToAcl;
            zz.MetaTitle = model.MetaTitle;
            zz.AllowCustomerReviews = model.AllowCustomerReviews;
            zz.ApprovedRatingSum = model.ApprovedRatingSum;
            zz.ApprovedTotalReviews = model.ApprovedTotalReviews;
            zz.Published = model.Published;
            zz.Deleted = model.Deleted;
            zz.CreatedOnUtc = model.CreatedOnUtc;
            zz.UpdatedOnUtc = model.UpdatedOnUtc;

            en.SaveChanges();

        }

        /// <summary>
        /// The where clause starts with false, so this always returns an empty list.
        /// </summary>
        public List<Product> GetAllByNullresult()
        {
            en.CommandTimeout = commandTimeout;
            Product model = new Product();

            var results = from z in en.Products where false && z.Id == 9999999 select z;

            return results.ToList();

        }

        /// <summary>
        /// Returns all products whose Deleted flag is false, as tracked entities.
        /// </summary>
        public List<Product> GetProductDataByActiveOnly()
        {
            en.CommandTimeout = commandTimeout;
            Product model = new Product();

            var results = from z in en.Products where z.Deleted == false select z;

            return results.ToList();

        }

        /// <summary>
        /// Count is part of the query, so the database does the counting and only the number comes
        /// back.
        /// </summary>
        public int CountAllProducts()
        {
            en.CommandTimeout = commandTimeout;
            Product model = new Product();

            var results = (from z in en.Products select z).Count();

            return results;
        }

        #region Product Variant


        /// <summary>
        /// Returns every variant row, whatever its Deleted flag.
        /// </summary>
        public List<ProductVariant> GetAllVariantsData()
        {
            en.CommandTimeout = commandTimeout;
            ProductVariant model = new ProductVariant();
            var results = from z in en.ProductVariants select z;
            return results.ToList();

        }





        /// <summary>
        /// The Deleted filter follows chkDeleted: false returns variants not marked deleted, and
        /// true returns the deleted ones.
        /// </summary>
        public List<ProductVariant> GetAllVariantsPertinentDataByActiveOnly(bool chkDeleted)
        {
            en.CommandTimeout = commandTimeout;
            ProductVariant model = new ProductVariant();

            var results = from z in en.ProductVariants where z.Deleted == chkDeleted orderby z.Name select new { z.Name, z.Sku, z.Price};
            // Distinct works on the Name/Sku/Price triple, so two variants with the same name, Sku
            // and price come back as a single entry.
            var results2 = results.Distinct().Select(h => new { h.Name, h.Sku, h.Price });

            // The results are new, untracked ProductVariant objects with only those three
            // properties set.
            List<ProductVariant> results3 = new List<ProductVariant>();
            foreach(var r2 in results2)
            {
                ProductVariant p = new ProductVariant();
                p.Name = r2.Name;
                p.Sku = r2.Sku;
                p.Price = r2.Price;
                results3.Add(p);
            }

            return results3;
        }




        /// <summary>
        /// Returns the variants whose Id equals the fixed value 9999999 and whose Deleted flag is
        /// false.
        /// </summary>
        public List<ProductVariant> GetAllVariantsByNullResult()
        {
            en.CommandTimeout = commandTimeout;

            var results = from z in en.ProductVariants where z.Id == 9999999 && z.Deleted == false select z;

            return results.ToList();
        }
        /// <summary>
        /// Returns the variant with this Id, or an empty list if there is none. No Deleted filter
        /// is applied.
        /// </summary>
        public List<ProductVariant> GetAllVariantsByProductVariantID(int productVariantID)
        {
            en.CommandTimeout = commandTimeout;
            ProductVariant model = new ProductVariant();

            var results = from z in en.ProductVariants where z.Id == productVariantID select z;

            return results.ToList();
        }

        /// <summary>
        /// Returns the variants of one product whose Deleted flag is false.
        /// </summary>
        public List<ProductVariant> GetAllVariantsByProductIDActiveOnly(int productID)
        {
            en.CommandTimeout = commandTimeout;
            ProductVariant model = new ProductVariant();


            var results = from z in en.ProductVariants where z.ProductId == productID && z.Deleted == false select z;


            return results.ToList();
        }





        #endregion


        /// <summary>
        /// Deletes every variant. It loads them all and saves after each deletion, so a failure
        /// partway leaves the earlier ones deleted.
        /// </summary>
        public void DeleteAllVariants()
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.ProductVariants select o;
            List<ProductVariant> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }

        /// <summary>
        /// Deletes no rows: it sets PictureId to 0 on every variant and saves after each one.
        /// </summary>
        public void DeleteAllVariantsImageMaps() 
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.ProductVariants select o;
            List<ProductVariant> product = results.ToList();

            foreach (var row in product)
            {
                row.PictureId = 0;
                en.SaveChanges();
            }

        }


        /// <summary>
        /// Deletes one variant by Id. If nothing matches it does nothing, and SingleOrDefault
        /// throws if more than one row matches.
        /// </summary>
        public void DeleteVariantByProductVariantId(int pvid)
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.ProductVariants where o.Id == pvid select o;
            ProductVariant product = results.SingleOrDefault<ProductVariant>();

            if (product != null)
            {
                en.DeleteObject(product);
                en.SaveChanges();
            }

         
        }


        /// <summary>
        /// Sets the picture of the variant with Id OriginalProductVariantID. If no such variant
        /// exists, ez is null and the assignment throws NullReferenceException.
        /// </summary>
        public void UpdateVariantImage(int pictureid, int OriginalProductVariantID)
        {

            en.CommandTimeout = commandTimeout;

            ProductVariant ez = (en.ProductVariants.Where(o => o.Id == OriginalProductVariantID)).SingleOrDefault<ProductVariant>();
            ez.PictureId = pictureid;
            en.SaveChanges();

        }

        /// <summary>
        /// Uses the same lookup as UpdateVariantImage but sets HasTierPrices instead; an unknown id
        /// throws in the same way.
        /// </summary>
        public void UpdateHasTierPrices(bool HasTierPrices, int OriginalProductVariantID)
        {

            en.CommandTimeout = commandTimeout;

            ProductVariant ez = (en.ProductVariants.Where(o => o.Id == OriginalProductVariantID)).SingleOrDefault<ProductVariant>();
            ez.HasTierPrices = HasTierPrices;
            en.SaveChanges();

        }



        /// <summary>
        /// Commits every change the shared context is tracking, so variant edits are saved only if
        /// they were made on entities loaded through this instance.
        /// </summary>
        public void UpdateVariantQueryForImports(ProductVariant model, int pvid)
        {
            en.SaveChanges();
        }

        #region RelatedProduct

        /// <summary>
        /// Returns every related-product row.
        /// </summary>
        public List<RelatedProduct> GetAllRelatedProductData()
        {
            en.CommandTimeout = commandTimeout;

            RelatedProduct model = new RelatedProduct();
            var results = from z in en.RelatedProducts select z;
            return results.ToList();

        }


        /// <summary>
        /// Lists the related-product rows whose ProductId1 is prod1, each filled with the names of
        /// both products. The two name lookups are correlated subqueries inside the same database
        /// query. FirstOrDefault gives a null name when the referenced product no longer exists.
        /// </summary>
        public List<RelatedProduct> FillByProductID1(int prod1)
        {
            en.CommandTimeout = commandTimeout;

            RelatedProduct model = new RelatedProduct();

            var results = from z in en.RelatedProducts
                          where z.ProductId1 == prod1
                          select new
                          {
                              DisplayOrder = z.DisplayOrder,
                              Id = z.Id,
                              ProductId1 = z.ProductId1,
                              ProductId2 = z.ProductId2,
                              Product1Name = (from o in en.Products where o.Id == z.ProductId1 select o.Name).FirstOrDefault(),
                              Product2Name = (from p in en.Products where p.Id == z.ProductId2 select p.Name).FirstOrDefault()
                          };


            // Selects the same six fields again. The foreach below runs the query and copies the
            // fields into new, untracked RelatedProduct objects.
            var results2 = results.Select(h => new { h.Product1Name, h.Product2Name, h.DisplayOrder, h.ProductId2, h.ProductId1, h.Id });

            List<RelatedProduct> results3 = new List<RelatedProduct>();
            foreach(var r2 in results2)
            {
                RelatedProduct p = new RelatedProduct();
                p.Product1Name = r2.Product1Name;
                p.Product2Name = r2.Product2Name;
                p.DisplayOrder = r2.DisplayOrder;
                p.ProductId2 = r2.ProductId2;
                p.ProductId1 = r2.ProductId1;
                p.Id = r2.Id;
                results3.Add(p);
            }

            return results3;
        }

        /// <summary>
        /// Same as FillByProductID1 but filters on ProductId2, so it finds the rows where prod2 is
        /// the second side of the relation.
        /// </summary>
        public List<RelatedProduct> FillByProductID2(int prod2)
        {
            en.CommandTimeout = commandTimeout;

            RelatedProduct model = new RelatedProduct();

 
            var results = from z in en.RelatedProducts
                          where z.ProductId2 == prod2
                          select new
                          {
                              DisplayOrder = z.DisplayOrder,
                              Id = z.Id,
                              ProductId1 = z.ProductId1,
                              ProductId2 = z.ProductId2,
                              Product1Name = (from o in en.Products where o.Id == z.ProductId1 select o.Name).FirstOrDefault(),
                              Product2Name = (from p in en.Products where p.Id == z.ProductId2 select p.Name).FirstOrDefault()
                          };


            var results2 = results.Select(h => new { h.Product1Name, h.Product2Name, h.DisplayOrder, h.ProductId2, h.ProductId1, h.Id });


            List<RelatedProduct> results3 = new List<RelatedProduct>();
            foreach (var r2 in results2)
            {
                RelatedProduct p = new RelatedProduct();
                p.Product1Name = r2.Product1Name;
                p.Product2Name = r2.Product2Name;
                p.DisplayOrder = r2.DisplayOrder;
                p.ProductId2 = r2.ProductId2;
                p.ProductId1 = r2.ProductId1;
                p.Id = r2.Id;
                results3.Add(p);
            }

            return results3;

        }

        /// <summary>
        /// Deletes the row linking prod1 to prod2 in that direction only; a row from prod2 to prod1
        /// is left in place. If nothing matches it does nothing, and more than one match makes
        /// SingleOrDefault throw.
        /// </summary>
        public void DeleteQueryByProduct1andProduct2(int prod1, int prod2)
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.RelatedProducts where o.ProductId1 == prod1 && o.ProductId2 == prod2 select o;
            RelatedProduct product = results.SingleOrDefault<RelatedProduct>();

            if (product != null)
            {
                en.DeleteObject(product);
                en.SaveChanges();
            }

        }

        /// <summary>
        /// Adds and saves the relation, then returns model.Id as it stands after the save.
        /// </summary>
        public int InsertRelatedProduct(RelatedProduct model)
        {
            en.CommandTimeout = commandTimeout;

            en.RelatedProducts.AddObject(model);
            en.SaveChanges();
            return model.Id;
        }


        #endregion

        #region ProductPicture

        /// <summary>
        /// Returns every picture, whether or not any product is mapped to it.
        /// </summary>
        public List<Picture> GetAllProductPictureData()
        {
            en.CommandTimeout = commandTimeout;

            var results = from z in en.Pictures select z;
            return results.ToList();

        }

        /// <summary>
        /// Joins pictures to their product mappings and keeps those mapped to productid. A picture
        /// mapped twice to the same product appears twice.
        /// </summary>
        public List<Picture> GetAllProductPictureDataByProductID(int productid)
        {
            en.CommandTimeout = commandTimeout;
            Picture model = new Picture();
            // ok, get picture ids from product_picture_mapping where productid == whatever,
            // then join them to the pictures table

            var results = en.Pictures.Join(en.Product_Picture_Mapping, z => z.Id, map => map.PictureId,
                (z, map) => new {Picture = z, ProdPicMap = map }).Where(map => map.ProdPicMap.ProductId == productid);

            return results.Select(m => m.Picture).ToList();
        }

        /// <summary>
        /// Take(1) runs without an OrderBy, so the database decides which mapped picture comes
        /// first; the mapping's DisplayOrder does not.
        /// </summary>
        public List<Picture> GetAllProductPictureDataByProductIDFirstOne(int productid)
        {
            en.CommandTimeout = commandTimeout;
            Picture model = new Picture();
            // ok, get picture ids from product_picture_mapping where productid == whatever,
            // then join them to the pictures table

            var results = en.Pictures.Join(en.Product_Picture_Mapping, z => z.Id, map => map.PictureId,
                (z, map) => new { Picture = z, ProdPicMap = map }).Where(map => map.ProdPicMap.ProductId == productid);

            return results.Select(m => m.Picture).Take(1).ToList();
        }

        /// <summary>
        /// Returns at most one picture, and only when pictureid is mapped to productid; otherwise
        /// the list is empty.
        /// </summary>
        public List<Picture> GetAllPictureDataByProductIDPictureID(int productid, int pictureid)
        {
            en.CommandTimeout = commandTimeout;
            Picture model = new Picture();
            // first, join pictures to productpic mapping
            // then, limit it to pictureId == our variable and product
            var results = en.Pictures.Join(en.Product_Picture_Mapping, z => z.Id, map => map.PictureId,
                (z, map) => new { Picture = z, ProdPicMap = map }).Where(map => map.ProdPicMap.ProductId == productid && map.ProdPicMap.PictureId == pictureid);

            // then, select all the pictures.
            return results.Select(m => m.Picture).Take(1).ToList();

        }

        /// <summary>
        /// Matches on the picture's SeoFilename rather than its id and returns at most one picture
        /// for the product.
        /// </summary>
        public List<Picture> GetAllPictureDataByProductIDPictureName(int productid, string pictureName)
        {
            en.CommandTimeout = commandTimeout;
            Picture model = new Picture();
            // ok, get picture ids from product_picture_mapping where productid == whatever,
            // then join them to the pictures table

            var results = en.Pictures.Join(en.Product_Picture_Mapping, z => z.Id, map => map.PictureId,
                (z, map) => new { Picture = z, ProdPicMap = map }).Where(map => map.ProdPicMap.ProductId == productid && map.Picture.SeoFilename == pictureName).Select(m => m.Picture).Take(1);

            return results.ToList();
        }
        /// <summary>
        /// Deletes rows from the Pictures table itself, not the product mappings, just as
        /// DeleteAllPictures does. Each deletion is saved on its own.
        /// </summary>
        public void DeleteAllProductPictures()
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.Pictures select o;
            List<Picture> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }

        /// <summary>
        /// Deletes a product-picture mapping by the mapping's own Id; the picture row is kept.
        /// </summary>
        public void DeleteAllProductPicturesByProductPictureID(int pid)
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.Product_Picture_Mapping where o.Id == pid select o;
            List<Product_Picture_Mapping> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }

        /// <summary>
        /// Removes every mapping between this product and this picture, including duplicates. Both
        /// the product row and the picture row stay in place.
        /// </summary>
        public void DeleteAllProductPicturesByProductIDandPictureID(int productid, int pictureid)
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.Product_Picture_Mapping where o.PictureId == pictureid && o.ProductId == productid select o;
            List<Product_Picture_Mapping> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }


        /// <summary>
        /// Adds and saves a mapping; unlike the other inserts it returns nothing.
        /// </summary>
        public void InsertProductPicture(Product_Picture_Mapping model)
        {
            en.CommandTimeout = commandTimeout;

            en.Product_Picture_Mapping.AddObject(model);
            en.SaveChanges();
        }


        /// <summary>
        /// Sets DisplayOrder on the mapping with this Id. All edits are saved by a single
        /// SaveChanges after the loop, which also writes any other changes pending on the shared
        /// context.
        /// </summary>
        public void UpdateProductPictureDisplayOrder(int DisplayOrder, int productpictureid)
        {
            en.CommandTimeout = commandTimeout;

            List<Product_Picture_Mapping> product =
                en.Product_Picture_Mapping.Where(o => o.Id == productpictureid).ToList();

            foreach (var row in product)
            {
                row.DisplayOrder = DisplayOrder;
            }
            en.SaveChanges();

        }

        #endregion


        #region ProductDownload

        /// <summary>
        /// Returns every download row.
        /// </summary>
        public List<Download> GetAllDownloadData()
        {
            en.CommandTimeout = commandTimeout;

            var results = from z in en.Downloads select z;
            return results.ToList();
        }

        /// <summary>
        /// Returns the download with Id dl, or an empty list if there is none.
        /// </summary>
        public List<Download> GetAllDownloadByID(int dl)
        {
            en.CommandTimeout = commandTimeout;

            var results = from z in en.Downloads where z.Id == dl select z;
            return results.ToList();
        }


        /// <summary>
        /// Deletes the download with Id dl; if nothing matches it does nothing.
        /// </summary>
        public void DeleteDownloadByID(int dl)
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.Downloads where o.Id == dl select o;
            List<Download> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }

        /// <summary>
        /// Adds and saves the download, then returns model.Id as it stands after the save.
        /// </summary>
        public int InsertDownload(Download model)
        {
            en.CommandTimeout = commandTimeout;

            en.Downloads.AddObject(model);
            en.SaveChanges();
            return model.Id;
        }


        /// <summary>
        /// Sets both URL fields on the download with Id DLid and saves once; an unknown id changes
        /// nothing.
        /// </summary>
        public void UpdateDownloadURLsByID(bool UseDownloadURL, string URL, int DLid)
        {
            en.CommandTimeout = commandTimeout;

            List<Download> product =
                en.Downloads.Where(o => o.Id == DLid).ToList();


            foreach (var row in product)
            {

                row.UseDownloadUrl = UseDownloadURL;
                row.DownloadUrl = URL;
            }

            en.SaveChanges();
        }


        #endregion

        #region Pictures

        /// <summary>
        /// Returns every picture, reading the same table as GetAllProductPictureData.
        /// </summary>
        public List<Picture> GetAllPictureData()
        {
            en.CommandTimeout = commandTimeout;

            var results = from z in en.Pictures select z;
            return results.ToList();

        }

        /// <summary>
        /// Returns the picture with Id pid, or an empty list if there is none.
        /// </summary>
        public List<Picture> GetAllPictureDataByID(int pid)
        {
            en.CommandTimeout = commandTimeout;

            var results = from z in en.Pictures where z.Id == pid select z;
            return results.ToList();

        }


        /// <summary>
        /// Deletes every picture, saving after each row. Mappings in Product_Picture_Mapping are
        /// not touched here.
        /// </summary>
        public void DeleteAllPictures()
        {

            en.CommandTimeout = commandTimeout;

            var results = from o in en.Pictures select o;
            List<Picture> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }

        /// <summary>
        /// Deletes the picture with Id pid; if nothing matches it does nothing.
        /// </summary>
        public void DeleteAllPicturesByID(int pid)
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.Pictures where o.Id == pid select o;
            List<Picture> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }

        /// <summary>
        /// Adds and saves the picture, then returns model.Id as it stands after the save.
        /// </summary>
        public int InsertPicture(Picture model)
        {
            en.CommandTimeout = commandTimeout;

            en.Pictures.AddObject(model);
            en.SaveChanges();
            return model.Id;
        }


        #endregion


        #region ProductManufacturers

        /// <summary>
        /// Returns every product-manufacturer mapping.
        /// </summary>
        public List<Product_Manufacturer_Mapping> GetAllProductManufacturerData()
        {
            en.CommandTimeout = commandTimeout;

            var results = from z in en.Product_Manufacturer_Mapping select z;
            return results.ToList();

        }

        /// <summary>
        /// The parameter pid is compared with ManufacturerId, so this lists the mappings of one
        /// manufacturer.
        /// </summary>
        public List<Product_Manufacturer_Mapping> GetAllProductManufacturerDataByManufacturerID(int pid)
        {
            en.CommandTimeout = commandTimeout;

            var results = from z in en.Product_Manufacturer_Mapping where z.ManufacturerId == pid select z;
            return results.ToList();

        }

        /// <summary>
        /// Deletes every product-manufacturer mapping, saving after each one.
        /// </summary>
        public void DeleteAllProductManufacturerMapping()
        {

            en.CommandTimeout = commandTimeout;

            var results = from o in en.Product_Manufacturer_Mapping select o;
            List<Product_Manufacturer_Mapping> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }

        /// <summary>
        /// Removes all manufacturer links of product pid; the manufacturers themselves remain.
        /// </summary>
        public void DeleteAllProductManufacturerByProductID(int pid)
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.Product_Manufacturer_Mapping where o.ProductId == pid select o;
            List<Product_Manufacturer_Mapping> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }
        /// <summary>
        /// Removes only the links between product pid and manufacturer manID, including any
        /// duplicates.
        /// </summary>
        public void DeleteAllProductManufacturerByProductIDandManufacturerID(int pid, int manID)
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.Product_Manufacturer_Mapping where o.ProductId == pid && o.ManufacturerId == manID select o;
            List<Product_Manufacturer_Mapping> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }

        /// <summary>
        /// Adds and saves the mapping, then returns model.Id as it stands after the save.
        /// </summary>
        public int InsertProductManufacturer(Product_Manufacturer_Mapping model)
        {
            en.CommandTimeout = commandTimeout;

            en.Product_Manufacturer_Mapping.AddObject(model);
            en.SaveChanges();
            return model.Id;
        }



        /// <summary>
        /// Returns every manufacturer.
        /// </summary>
        public List<Manufacturer> GetAllManufacturer()
        {
            en.CommandTimeout = commandTimeout;

            var results = from z in en.Manufacturers select z;
            return results.ToList();

        }




        /// <summary>
        /// Deletes every manufacturer row with one save each; the product mappings are not removed
        /// here.
        /// </summary>
        public void DeleteAllManufacturer()
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.Manufacturers select o;
            List<Manufacturer> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }


        #endregion

        #region TierPrice

        /// <summary>
        /// Returns the tier price with this Id, or an empty list if there is none.
        /// </summary>
        public List<TierPrice> GetTierPriceById(int tpid)
        {
            en.CommandTimeout = commandTimeout;

            var results = from tp in en.TierPrices
                          where tp.Id == tpid
                          select tp;

            return results.ToList();
        }
        

        /// <summary>
        /// Adds and saves a tier price. The variant's HasTierPrices flag is not changed here;
        /// UpdateHasTierPrices sets it separately.
        /// </summary>
        public void AddTierPrice(TierPrice tp)
        {
            en.CommandTimeout = commandTimeout;

            en.TierPrices.AddObject(tp);
            en.SaveChanges();
        }


        /// <summary>
        /// Changes only the Price of one tier price. If the id is unknown, zz is null and the
        /// assignment throws.
        /// </summary>
        public void UpdateTierPrice(int TierPriceId, decimal Price)
        {
            en.CommandTimeout = commandTimeout;

            TierPrice zz = (en.TierPrices.Where(z => z.Id == TierPriceId)).SingleOrDefault<TierPrice>();

            zz.Price = Price;
            
            en.SaveChanges();
        }

        /// <summary>
        /// Deletes every tier price, saving after each row.
        /// </summary>
        public void DeleteAllTierPrices()
        {
            en.CommandTimeout = commandTimeout;

            var results = from o in en.TierPrices select o;
            List<TierPrice> product = results.ToList();

            foreach (var row in product)
            {
                en.DeleteObject(row);
                en.SaveChanges();
            }

        }
        #endregion

        #region SEO Slug

        /// <summary>
        /// Looks up the URL record for one entity name, entity id and language and returns its
        /// slug, or an empty string when there is none. It does not set CommandTimeout, so it runs
        /// with whatever value an earlier call left on en.
        /// </summary>
        public String GetSlugByEntID_EntName_Language(int EntId, int Lang, string EntName )
        {
            string Slug = "";

            var results = from z in en.UrlRecords where z.EntityName == EntName && z.LanguageId == Lang && z.EntityId == EntId select z;


            // The query runs twice: once for the count and again in the foreach. If several
            // records match, the slug of the last row enumerated wins, and since no ordering is
            // applied, the database decides which row that is.
            if (results.ToList().Count > 0) 
            {
                foreach(var row in results)
                {
                    Slug = row.Slug;
                }
            }


            return Slug;
        }

        /// <summary>
        /// Changes the slug of the matching URL record. If nothing matches, results is null and the
        /// assignment throws; more than one match makes SingleOrDefault throw.
        /// </summary>
        public void UpdateSlugByEntID_EntName_Language(int EntId, int Lang, string EntName, string Slug)
        {
            var results = (from z in en.UrlRecords where z.EntityName == EntName && z.LanguageId == Lang && z.EntityId == EntId select z).SingleOrDefault<UrlRecord>();

            // EntityName is set to the same value the record was just matched on.
            results.EntityName = EntName;
            results.Slug = Slug;

            en.SaveChanges();
        }


        /// <summary>
        /// Inserts a new record without checking for an existing one. Inserting the same entity,
        /// language and name twice leaves two rows, and GetSlugByEntID_EntName_Language then
        /// returns whichever comes last.
        /// </summary>
        public void InsertSlugByPidLang(int EntId, int Lang, string EntName, string Slug)
        {
            UrlRecord model = new UrlRecord();
            model.EntityId = EntId;
            model.EntityName = EntName;
            model.LanguageId = Lang;
            model.Slug = Slug;

            en.UrlRecords.AddObject(model);
            en.SaveChanges();
        }

        #endregion

    }
}
