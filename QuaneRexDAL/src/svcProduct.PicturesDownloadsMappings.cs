/*
 * Reads and writes catalogue rows through Entity Framework sets: related-product links, pictures
 * and their product mappings, downloads, and product-manufacturer mappings. Each method runs its
 * own query and turns the result into a list or a single entity with ToList or SingleOrDefault. It
 * then changes the tracked entities and calls SaveChanges, so every public call commits on its own
 * and callers need no particular call order. Deletes walk the loaded list and save after each
 * removal, while updates set fields on every match and save once. Picture lookups by product go
 * through an inner join on the picture mapping.
 */
using System.Linq;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class svcProduct
    {
        //RELATED PRODUCTS
        public void DeleteQueryByProduct1andProduct2(int prod1, int prod2)
        {
            // SingleOrDefault throws if more than one link has this exact ordered pair, and only
            // (prod1, prod2) is matched, so a link stored as (prod2, prod1) stays in place.
            var query = en.RelatedProducts.Where(o => ((o.ProductId1 == prod1) && (o.ProductId2 == prod2))).SingleOrDefault();
            // When no link matches, nothing is removed and SaveChanges is not called.
            if (query != null)
            {
                en.RelatedProducts.Remove(query);
                en.SaveChanges();
            }
        }

        public int InsertRelatedProduct(RelatedProduct model)
        {
            en.RelatedProducts.Add(model);
            en.SaveChanges();
            // After SaveChanges, Entity Framework writes a store-generated key back into the
            // model, so the returned Id is the new row's key rather than whatever the caller set.
            return model.Id;
        }

        //PRODUCT PICTURES
        public List<Picture> GetAllProductPictureData()
        {
            var query = (from z in en.Pictures
                         select z).ToList();
            return query;
        }

        public List<Picture> GetAllProductPictureDataByProductID(int productid)
        {
            // An inner join, so a picture with no mapping to this product is dropped, and a
            // picture mapped twice to the product comes back twice; DisplayOrder plays no part in
            // the order.
            var query = en.Pictures.Join(en.Product_Picture_Mapping,
                z => z.Id,
                map => map.PictureId,
                (z, map) => new { z, map })
                .Where(h => h.map.ProductId == productid)
                .Select(h => h.z).ToList();
            return query;
        }

        public List<Picture> GetAllProductPictureDataByProductIDFirstOne(int productid)
        {
            var query = en.Pictures.Join(en.Product_Picture_Mapping,
                z => z.Id,
                map => map.PictureId,
                (z, map) => new { z, map })
                .Where(h => h.map.ProductId == productid)
                .Select(h => h.z).Take(1).ToList();
            return query;
        }

        public void DeleteAllProductPictures()
        {
            // Loads every product-picture mapping, whatever product it belongs to; the pictures
            // themselves stay.
            var query = (from o in en.Product_Picture_Mapping
                         select o).ToList();

            foreach (var item in query)
            {
                en.Product_Picture_Mapping.Remove(item);
                // Saving inside the loop commits each removal separately, so if a later save
                // fails, the earlier deletions are already stored.
                en.SaveChanges();
            }
        }

        public void DeleteAllProductPicturesByProductPictureID(int pid)
        {
            // pid is matched against the mapping's own Id, not ProductId or PictureId. Only the
            // link row goes, and the Picture row remains.
            var query = en.Product_Picture_Mapping.Where(o => o.Id == pid).ToList();
            foreach (var item in query)
            {
                en.Product_Picture_Mapping.Remove(item);
                en.SaveChanges();
            }
        }

        public void DeleteAllProductPicturesByProductIDandPictureID(int productid, int pictureid)
        {
            // Removes every link between this product and this picture but leaves the Picture
            // itself untouched.
            var query = en.Product_Picture_Mapping.Where(o => ((o.PictureId == pictureid) && (o.ProductId == productid))).ToList();
            foreach (var item in query)
            {
                en.Product_Picture_Mapping.Remove(item);
                en.SaveChanges();
            }
        }

        public void InsertProductPicture(Product_Picture_Mapping model)
        {
            en.Product_Picture_Mapping.Add(model);
            en.SaveChanges();
        }

        public void UpdateProductPictureDisplayOrder(int DisplayOrder, int productpictureid)
        {
            // productpictureid is the mapping key, so at most one row is expected; if none
            // matches, the single SaveChanges below has nothing to write.
            var query = en.Product_Picture_Mapping.Where(o => o.Id == productpictureid).ToList();
            foreach (var item in query)
            {
                item.DisplayOrder = DisplayOrder;
            }
            en.SaveChanges();
        }

        //DOWNLOADS
        public List<Download> GetAllDownloadData() 
        {
            var query = (from z in en.Downloads
                         select z).ToList();
            return query;
        }

        public List<Download> GetAllDownloadByID(int dl) 
        {
            // Filtering by Id and calling ToList gives a list of zero or one download instead of
            // null.
            var query = (from z in en.Downloads
                         where (z.Id == dl)
                         select z).ToList();
            return query;
        }

        public void DeleteDownloadByID(int dl) 
        {
            var query = en.Downloads.Where(o => o.Id == dl).ToList();
            foreach (var item in query)
            {
                en.Downloads.Remove(item);
                en.SaveChanges();
            }
        }

        public int InsertDownload(Download model)
        {
            en.Downloads.Add(model);
            en.SaveChanges();
            return model.Id;
        }

        public void UpdateDownloadURLsByID(bool UseDownloadURL, string URL, int DLid)
        {
            var query = en.Downloads.Where(o => o.Id == DLid).ToList();
            foreach (var item in query)
            {
                // Both fields are set together, and URL is stored as given even when
                // UseDownloadURL is false.
                item.UseDownloadUrl = UseDownloadURL;
                item.DownloadUrl = URL;
            }
            en.SaveChanges();
        }

        public List<Picture> GetAllPictureData()
        {
            var query = (from z in en.Pictures
                         select z).ToList();
            return query;
        }

        public List<Picture> GetAllPictureDataByID(int pid) 
        {
            var query = (from z in en.Pictures
                         where (z.Id == pid)
                         select z).ToList();
            return query;
        }

        public List<Picture> GetAllPictureDataByProductIDPictureID(int productid, int pictureid)
        {
            var query = en.Pictures.Join(en.Product_Picture_Mapping,
                z => z.Id,
                map => map.PictureId,
                (z, map) => new { z, map })
                .Where(h => ((h.map.ProductId == productid) && (h.map.PictureId == pictureid)))
                .Select(h => h.z).Take(1).ToList();
            return query;
        }

        public List<Picture> GetAllPictureDataByProductIDPictureName(int productid, string pictureName)
        {
            var query = en.Pictures.Join(en.Product_Picture_Mapping,
                z => z.Id,
                map => map.PictureId,
                (z, map) => new { z, map })
                .Where(h => ((h.map.ProductId == productid) && (h.z.SeoFilename == pictureName)))
                .Select(h => h.z).Take(1).ToList();
            return query;
        }

        public List<Picture> GetAllPictureDataByPictureName(string pictureName)
        {
            // Matches SeoFilename across all pictures, whatever product they are linked to, so one
            // name can return several rows.
            var query = (from z in en.Pictures
                         where (z.SeoFilename == pictureName)
                         select z).ToList();
            return query;
        }

        public void DeleteAllPictures()
        {
            var query = (from o in en.Pictures
                         select o).ToList();

            foreach (var item in query)
            {
                en.Pictures.Remove(item);
                en.SaveChanges();
            }
        }

        public void DeleteAllPicturesByID(int pid)
        {
            // Removes the Picture row itself; any mapping rows that point at it are not touched
            // here.
            var query = en.Pictures.Where(o => o.Id == pid).ToList();
            foreach (var item in query)
            {
                en.Pictures.Remove(item);
                en.SaveChanges();
            }
        }

        public void UpdatePictureByID(int pid, string ImageAlt, string ImageTitle)
        {
            // The caller must pass the Id of an existing picture, since SingleOrDefault returns
            // null when none matches and the assignments below then throw.
            var query = en.Pictures.Where(o => o.Id == pid).SingleOrDefault();
            query.TitleAttribute = ImageTitle;
            query.AltAttribute = ImageAlt;
            en.SaveChanges();
        }

        public int InsertPicture(Picture model)
        {
            en.Pictures.Add(model);
            en.SaveChanges();
            return model.Id;
        }

        public List<Product_Manufacturer_Mapping> GetAllProductManufacturerData()
        {
            var query = (from z in en.Product_Manufacturer_Mapping
                         select z).ToList();
            return query;
        }

        public List<Product_Manufacturer_Mapping> GetAllProductManufacturerDataByManufacturerID(int pid)
        {
            // Here pid is compared with ManufacturerId, so the result lists every product link for
            // one manufacturer.
            var query = (from z in en.Product_Manufacturer_Mapping 
                         where z.ManufacturerId == pid 
                         select z).ToList();
            return query;
        }

        public void DeleteAllProductManufacturerMapping()
        {
            var query = (from o in en.Product_Manufacturer_Mapping
                         select o).ToList();

            foreach (var item in query)
            {
                en.Product_Manufacturer_Mapping.Remove(item);
                en.SaveChanges();
            }
        }

        public void DeleteAllProductManufacturerByProductID(int pid)
        {
            // Removes all manufacturer links for the product, each removal saved separately as in
            // the other delete loops.
            var query = en.Product_Manufacturer_Mapping.Where(o => o.ProductId == pid).ToList();
            foreach (var item in query)
            {
                en.Product_Manufacturer_Mapping.Remove(item);
                en.SaveChanges();
            }
        }

        public void DeleteAllProductManufacturerByProductIDandManufacturerID(int pid, int manID)
        {
            // Matches the exact product and manufacturer pair, so every duplicate link for the
            // pair is removed.
            var query = en.Product_Manufacturer_Mapping.Where(o => ((o.ProductId == pid) && (o.ManufacturerId == manID))).ToList();
            foreach (var item in query)
            {
                en.Product_Manufacturer_Mapping.Remove(item);
                en.SaveChanges();
            }
        }

        public int InsertProductManufacturer(Product_Manufacturer_Mapping model)
        {
            en.Product_Manufacturer_Mapping.Add(model);
            en.SaveChanges();
            // Returns the key written back by SaveChanges, as in the other insert methods.
            return model.Id;
        }

        public List<Manufacturer> GetAllManufacturer()
        {
            var query = (from z in en.Manufacturers 
                         select z).ToList();
            return query;
        }
    }
}
