/*
 * Looks up, adds, changes and removes URL slug records keyed by entity id, entity name and
 * language, and reads cross-sell product pairs with both product names filled in. Each write
 * method saves its own change with SaveChanges before it returns, so no call depends on another
 * being made first.
 */
using System.Collections.Generic;
using System.Linq;
using System.Linq.Expressions;
using System.Data;
using QuaneRex.DAL;


namespace QuaneRex.DAL
{
    public partial class svcProduct
    {
        /// <summary>
        /// Returns every slug record that matches the entity name, language and exact slug text,
        /// and an empty list when none match. Because of AsNoTracking, edits to the returned
        /// records are not written by a later SaveChanges.
        /// </summary>
        public List<QuaneRex.DAL.UrlRecord> GetSlugBy_EntName_Language_Slug(int Lang, string EntName,  string slugname)
        {
            List<QuaneRex.DAL.UrlRecord> UrlRecords;            

            UrlRecords = en.UrlRecords.AsNoTracking()
                        .Where(z => z.EntityName == EntName && z.LanguageId == Lang && z.Slug == slugname)
                        .ToList();                         

            return UrlRecords;
        }



        public void UpdateSlugByEntID_EntName_Language(int EntId ,int Lang, string EntName , string Slug)
        {
            UrlRecord url;


            // SingleOrDefault throws when more than one record shares this entity id, name and
            // language, so that trio is treated as unique.
            url = en.UrlRecords.Where(z => z.EntityName == EntName && z.LanguageId == Lang && z.EntityId == EntId).SingleOrDefault();
            if (url == null)
            {
                url = new UrlRecord { EntityId = EntId, LanguageId = Lang };
                en.UrlRecords.Add(url);
            }

            url.EntityName = EntName;
            // Setting IsActive to true turns the record back on if it had been switched off.
            url.IsActive = true;
            url.Slug = Slug;

            en.SaveChanges();
        }

        public void InsertSlugByPidLang(int EntId, int Lang, string EntName, string Slug)
        {
            UrlRecord url;

            // Adds a new active record without checking for an existing one. A second call for the
            // same entity and language leaves two records, and UpdateSlugByEntID_EntName_Language
            // then throws.
            url = new UrlRecord
            {
                EntityId = EntId,
                EntityName = EntName,
                LanguageId = Lang,
                Slug = Slug,
                IsActive = true
            };

            en.UrlRecords.Add(url);
            en.SaveChanges();
        }

        public void DeleteSlugByUrlRecordID(int UID)
        {
            UrlRecord url;

            // The match is on the primary key, so at most one record is found.
            url = en.UrlRecords.Where(z=>z.Id == UID).SingleOrDefault();

            if (url != null)
                en.UrlRecords.Remove(url);
            en.SaveChanges();
        }

        public void DeleteSlugByLang_EntId_EntName(int EntId, int Lang, string EntName)
        {
            List<QuaneRex.DAL.UrlRecord> UrlRecords;

            UrlRecords = GetListByEntID_EntName_Language(EntId, Lang, EntName);

            // Each removal is saved on its own, so records removed before a failed save stay
            // deleted. An empty list saves nothing.
            foreach (var item in UrlRecords)
            {
                // The list is untracked: remove the context's own copy of each record.
                en.UrlRecords.Remove(en.UrlRecords.Single(u => u.Id == item.Id));

                en.SaveChanges();
            }
        }



        public List<QuaneRex.DAL.CrossSellProduct> GetAllCrossSellProductData()
        {
            var qCrossSellProduct = new CrossSellProduct();


            // Loads the whole cross-sell table with no filter, and the product names are not
            // filled in.
            var CrossSellProducts = en.CrossSellProducts.Select(z => z).ToList();
            return CrossSellProducts;
        }


        public List<QuaneRex.DAL.CrossSellProduct> FillByProductID1CrossSell(int prod1)
        {
            var qCrossSellProduct = new CrossSellProduct();

            IQueryable<CrossSellProduct> qcspTemp = en.CrossSellProducts.Where(z => z.ProductId1 == prod1);


            // The name lookups are part of this query, so everything runs as one database query.
            // FirstOrDefault gives a null name when no product has that id.
            var CrossSellProducts =
                from z in qcspTemp
                select new
                {
                    z.Id,
                    z.ProductId1,
                    z.ProductId2,
                    Product1Name = en.Products.Where(p => p.Id == z.ProductId1).Select(p => p.Name).FirstOrDefault(),
                    Product2Name = en.Products.Where(p => p.Id == z.ProductId2).Select(p => p.Name).FirstOrDefault(),
                };
            List<QuaneRex.DAL.CrossSellProduct> CrossSellProductNew;
            CrossSellProductNew = new List<QuaneRex.DAL.CrossSellProduct>();

            // Rows come back as an anonymous type and are copied into CrossSellProduct objects
            // here, because LINQ to Entities cannot construct a mapped entity type inside a query.
            // For example, three pairs with ProductId1 = 7 give three new objects.
            foreach (var item in CrossSellProducts.ToList())
            {

                qCrossSellProduct = new CrossSellProduct
                {
                    Product1Name = item.Product1Name,
                    Product2Name = item.Product2Name,
                    ProductId2 = item.ProductId2,
                    ProductId1 = item.ProductId1,
                    Id = item.Id
                };

                CrossSellProductNew.Add(qCrossSellProduct);
            }

            return CrossSellProductNew;
        }
    }
}
