/*
 * Reads the pictures mapped to one product by joining Product_Picture_Mapping with Pictures and
 * Products through en, and returns each row as a vwProductImages holding picture id, mapping id,
 * product id and name, display order, MIME type and, in one of the two methods, the image bytes.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public class vwProductImages
    {
        public virtual Int32 PictureID { get; set; }

        public virtual Byte[] PictureBinary { get; set; }

        public virtual Int32 ProductPictureID { get; set; }

        public virtual Int32 ProductID { get; set; }

        public virtual String Name { get; set; }

        public virtual Int32 DisplayOrder { get; set; }

        public virtual String MimeType { get; set; }


        /// <summary>
        /// The initializer runs for every instance, including each row object the methods below
        /// create, so each of those gets its own en as well.
        /// </summary>
        nopEntities en=new nopEntities();

        /// <summary>
        /// The pictures mapped to the product, with their bytes, in display order.
        /// </summary>
        public List<vwProductImages> GetAllvwProductImagesByProductID(int productId)
        {
            // Inner joins drop any mapping whose picture or product row is missing; ties in
            // DisplayOrder fall back to the mapping Id, so mappings at (1, Id 9), (1, Id 4) and
            // (0, Id 12) come back as 12, 4, 9.
            var rows = (from m in en.Product_Picture_Mapping
                        join pic in en.Pictures on m.PictureId equals pic.Id
                        join p in en.Products on m.ProductId equals p.Id
                        where m.ProductId == productId
                        orderby m.DisplayOrder, m.Id
                        select new { pic.Id, pic.PictureBinary, MapId = m.Id, m.ProductId, p.Name, m.DisplayOrder, pic.MimeType }).ToList();
            // ToList above runs the query; the vwProductImages objects are then built in memory
            // from the materialized rows, and a product with no pictures yields an empty list.
            return rows.Select(r => new vwProductImages { PictureID = r.Id, PictureBinary = r.PictureBinary, ProductPictureID = r.MapId, ProductID = r.ProductId,
                                                          Name = r.Name, DisplayOrder = r.DisplayOrder, MimeType = r.MimeType }).ToList();
        }

        /// <summary>
        /// The same rows without the picture bytes, for pictures kept as files.
        /// </summary>
        public List<vwProductImages> GetAllvwProductImagesByProductIDNoBinary(int productId)
        {
            var rows = (from m in en.Product_Picture_Mapping
                        join pic in en.Pictures on m.PictureId equals pic.Id
                        join p in en.Products on m.ProductId equals p.Id
                        where m.ProductId == productId
                        orderby m.DisplayOrder, m.Id
                        select new { pic.Id, MapId = m.Id, m.ProductId, p.Name, m.DisplayOrder, pic.MimeType }).ToList();
            // PictureBinary is left null in these results.
            return rows.Select(r => new vwProductImages { PictureID = r.Id, ProductPictureID = r.MapId, ProductID = r.ProductId,
                                                          Name = r.Name, DisplayOrder = r.DisplayOrder, MimeType = r.MimeType }).ToList();
        }
    }
}
