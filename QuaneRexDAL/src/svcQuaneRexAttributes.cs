/*
 * Stores the admin tool's reusable option groups (headers) and their values (details), plus two
 * link tables: one joins headers to products and one joins details to product attribute values.
 * Every method shares one Entity Framework context that lives as long as this object. Reads return
 * lists, and every insert, update and delete calls SaveChanges at once, so each change commits on
 * its own rather than in one batch. Deleting a header first removes its details. Editing a detail
 * can also push the same field change to every linked attribute value, and it drops links whose
 * value row no longer exists.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public class svcQuaneRexAttributes
    {
        /// <summary>
        /// Entities loaded by one call stay tracked by this context, so a later SaveChanges from
        /// any method also writes edits a caller made to entities it got from the getters.
        /// </summary>
        nopEntities en = new nopEntities();
        svcAttributes svcAttributes = new svcAttributes();
        //test to see if table exists. If quanerex tables are not installed, then ignore this

        public int TestIfNoTables()
        {
            // Returns the Id of the first header row, or 0 when the table is empty or the query
            // throws, so 0 cannot tell "no tables" apart from "no headers".
            int tester = 0;
            try
            {
                tester = (from z in en.QuaneRexAttrHeaders
                          select z.Id).FirstOrDefault();
            }
            catch
            {
                // Any exception is swallowed here and reported as 0, not only one caused by a
                // missing table.
                tester = 0;
            }

            return (tester);
        }



        /// <summary>
        /// Builds fresh header objects from a four-column projection, so the returned objects are
        /// not tracked and edits to them are never saved through this context.
        /// </summary>
        public List<QuaneRexAttrHeader> GetAllAttrHeaders()
        {
            var query = from z in en.QuaneRexAttrHeaders
                        select new { z.Id, z.ProductAttributeId, z.GroupName, z.crdate };

            // Distinct compares all four columns together and only collapses rows equal in every
            // one; ToList runs the single SQL query here.
            var query2 = (from c in query
                          select new
                          {
                              c.Id,
                              c.ProductAttributeId,
                              c.GroupName,
                              c.crdate,
                          }
                        ).Distinct().ToList();

            List<QuaneRexAttrHeader> rList = new List<QuaneRexAttrHeader>();
            foreach (var r in query2)
            {
                QuaneRexAttrHeader m = new QuaneRexAttrHeader();
                m.Id = r.Id;
                m.ProductAttributeId = r.ProductAttributeId;
                m.GroupName = r.GroupName;
                m.crdate = r.crdate;

                rList.Add(m);
            }


            return (rList);
        }

        /// <summary>
        /// The headers mapped to the product (variant) pvid, each once, in group-name order.
        /// </summary>
        public List<QuaneRexAttrHeader> GetAllAttrHeadersByPVId(int pvid)
        {
            var headerIds = (from m in en.QuaneRexAttrHeader_ProductVariant_Mapping
                             where m.fkProductVariantId == pvid
                             select m.fkQuaneRexAttrHeaderId).Distinct().ToList();
            return (from z in en.QuaneRexAttrHeaders
                    where headerIds.Contains(z.Id)
                    orderby z.GroupName
                    select z).ToList();
        }

        /// <summary>
        /// The headers whose group name contains the text, in group-name order; an empty text
        /// gives them all.
        /// </summary>
        public List<QuaneRexAttrHeader> GetAllAttrHeadersByGroupName(string groupName)
        {
            string text = groupName == null ? "" : groupName.Trim();
            return (from z in en.QuaneRexAttrHeaders
                    where z.GroupName.Contains(text)
                    orderby z.GroupName
                    select z).ToList();
        }

        /// <summary>
        /// The join matches the mapping's fkProductVariantId against Product.Id, and the header
        /// filter is applied after it; Distinct makes a product linked twice to header 3 come back
        /// once.
        /// </summary>
        public List<Product> GetAllProductsByAttributeHeaderId( int AttrId )
        {
            var query = from p in en.Products
                        join pvHeaderMap in en.QuaneRexAttrHeader_ProductVariant_Mapping on p.Id equals pvHeaderMap.fkProductVariantId
                        select new {p,pvHeaderMap};

            List<Product> rList = (from h in query
                                   where h.pvHeaderMap.fkQuaneRexAttrHeaderId == AttrId
                                   select h.p
                ).Distinct().ToList();

            return (rList);

        }

        /// <summary>
        /// Returns a tracked list that is empty when no header has this Id, rather than a single
        /// entity.
        /// </summary>
        public List<QuaneRexAttrHeader> GetAllAttrHeaderById( int tmpID )
        {
            var query = from z in en.QuaneRexAttrHeaders
                        where z.Id == tmpID
                        select z;

            List<QuaneRexAttrHeader> rList = query.ToList();
            return (rList);
        }

        /// <summary>
        /// Returns the model's Id as it stands after SaveChanges; for a database-generated key, EF
        /// writes the new value back into the model.
        /// </summary>
        public Int32 InsertNewAttrHeader(QuaneRexAttrHeader model)
        {
            en.QuaneRexAttrHeaders.Add(model);
            en.SaveChanges();
            return model.Id;
        }

        /// <summary>
        /// Loads the tracked row by Id and copies only GroupName and ProductAttributeId from the
        /// model; any other property the model carries is ignored.
        /// </summary>
        public void UpdateAttrHeader(QuaneRexAttrHeader model)
        {
            QuaneRexAttrHeader akm = (from z in en.QuaneRexAttrHeaders
                                      where z.Id == model.Id
                                      select z).SingleOrDefault();
            
            // The model's crdate is never used; the stamp becomes today's date at midnight, so two
            // edits on one day leave the same value.
            akm.crdate = DateTime.Today;
            akm.GroupName = model.GroupName;
            akm.ProductAttributeId = model.ProductAttributeId;

            en.SaveChanges();
            return;
        }

        /// <summary>
        /// Only the header's detail rows and the header itself are removed here; header-product and
        /// detail-value link rows have their own delete methods. Each detail delete commits
        /// separately, so an exception partway leaves the earlier deletions in place.
        /// </summary>
        public void DeleteAttrHeader(int tmpId)
        {
            //first delete all attribute details of the header, then the attribute header itself
            List<QuaneRexAttrDetail> rDetList = new List<QuaneRexAttrDetail>();
            rDetList = GetAllAttrDetailByHeaderId(tmpId);
            foreach (var r in rDetList)
            {
                DeleteAttrDetail(r.Id);
            }

            QuaneRexAttrHeader attrHeader = (from z in en.QuaneRexAttrHeaders
                                             where z.Id == tmpId
                                             select z).SingleOrDefault();
            en.QuaneRexAttrHeaders.Remove(attrHeader);
            en.SaveChanges();
            return;
        }

        /// <summary>
        /// GetAllHeaders returns untracked copies, and DbSet.Remove rejects a detached entity, so
        /// each row is reloaded by Id before removal, with one SaveChanges per row. Detail rows are
        /// not touched.
        /// </summary>
        public void DeleteAttrHeaderAll()
        {
            List<QuaneRexAttrHeader> rList = new List<QuaneRexAttrHeader>();
            rList = GetAllAttrHeaders();
            QuaneRexAttrHeader o;

            foreach (var r in rList)
            {
                o = (from z in en.QuaneRexAttrHeaders
                     where z.Id == r.Id
                     select z).SingleOrDefault();
                en.QuaneRexAttrHeaders.Remove(o);
                en.SaveChanges();
            }
            return;
        }

        /// <summary>
        /// An Id of 0 means "no header" and does nothing. The names are case-sensitive:
        /// "AttributeName" writes ProductAttributeId, "GroupName" writes the name, and any other
        /// name saves without a change.
        /// </summary>
        public void UpdateAttrHeaderSingleField( int tmpHeaderId, string fldname, string fldvalue)
        {
            if (tmpHeaderId != 0)
            {
                if (fldname == "AttributeName")
                {
                    QuaneRexAttrHeader cAttrH = (from z in en.QuaneRexAttrHeaders
                                                 where z.Id == tmpHeaderId
                                                 select z).SingleOrDefault();
                    // For example, ("AttributeName", "12") sets ProductAttributeId to 12.
                    // Non-numeric text throws FormatException before SaveChanges, so nothing is
                    // written.
                    cAttrH.ProductAttributeId = Convert.ToInt32(fldvalue);

                }
                if (fldname == "GroupName")
                {
                    QuaneRexAttrHeader r = (from z in en.QuaneRexAttrHeaders
                                            where z.Id == tmpHeaderId
                                            select z).SingleOrDefault();
                    r.GroupName = fldvalue;
                }


                // One SaveChanges covers whichever branch ran.
                en.SaveChanges();
                return;
            }

            return;
        }

        /// <summary>
        /// Returns every detail as a tracked entity.
        /// </summary>
        public List<QuaneRexAttrDetail> GetAllAttrDetail()
        {
            var query = from z in en.QuaneRexAttrDetails
                        select z;

            List<QuaneRexAttrDetail> rList = query.ToList();
            return (rList);
        }

        /// <summary>
        /// This filter is identical to the one in GetAllAttrDetailByQuaneRexAttrHeaderId;
        /// DeleteAttrHeader uses this one.
        /// </summary>
        public List<QuaneRexAttrDetail> GetAllAttrDetailByHeaderId( int tmpheaderId)
        {
          var query = from z in en.QuaneRexAttrDetails
                      where z.fkQuaneRexAttrHeaderId == tmpheaderId
                      select z;

          List<QuaneRexAttrDetail> rList = query.ToList();
          return (rList);

        }

        public List<QuaneRexAttrDetail> GetAllAttrDetailById(int tmpid)
        {
            var query = from z in en.QuaneRexAttrDetails
                        where z.Id == tmpid
                        select z;
            List<QuaneRexAttrDetail> rList = query.ToList();
            return (rList);
        }

        public List<QuaneRexAttrDetail> GetAllAttrDetailByQuaneRexAttrHeaderId(int tmpid)
        {
            var query = from z in en.QuaneRexAttrDetails
                        where z.fkQuaneRexAttrHeaderId == tmpid
                        select z;
            List<QuaneRexAttrDetail> rList = query.ToList();
            return (rList);
        }

        /// <summary>
        /// As with headers, the returned Id is the one present on the model after SaveChanges.
        /// </summary>
        public Int32 InsertNewAttrDetail(QuaneRexAttrDetail model)
        {
            en.QuaneRexAttrDetails.Add(model);
            en.SaveChanges();
            return model.Id;
        }
        /// <summary>
        /// Removes only the detail row; its links to attribute values stay until
        /// DeleteAttrDetailPVAVMapping_By_QuaneRexAttrDetailId is called.
        /// </summary>
        public void DeleteAttrDetail(int tmpId)
        {
            QuaneRexAttrDetail r = (from z in en.QuaneRexAttrDetails
                                    where z.Id == tmpId
                                    select z).SingleOrDefault();
            en.QuaneRexAttrDetails.Remove(r);
            en.SaveChanges();
            return;

        }

        /// <summary>
        /// GetAllAttrDetail already returns tracked entities, so the reload by Id yields the same
        /// instance; the loop commits one row per SaveChanges.
        /// </summary>
        public void DeleteAttrDetailAll()
        {
            List<QuaneRexAttrDetail> rList = new List<QuaneRexAttrDetail>();
            rList = GetAllAttrDetail();
            QuaneRexAttrDetail o;

            foreach (var r in rList)
            {
                o = (from z in en.QuaneRexAttrDetails
                     where z.Id == r.Id
                     select z).SingleOrDefault();
                en.QuaneRexAttrDetails.Remove(o);
                en.SaveChanges();
            }
            return;

        }

        /// <summary>
        /// Finds the headers that are linked to this product variant and whose ProductAttributeId
        /// equals attributeid, then removes each such link row; headers and details stay. Example:
        /// variant 5 and attribute 2, with headers 10 and 11 both holding attribute 2 and linked to
        /// 5, gives two deleted links.
        /// </summary>
        public void DeleteQuaneRexTableEntries( int attributeid, int ProductVariantId )
        {
            var query = from z in en.QuaneRexAttrHeaders
                        join at in en.QuaneRexAttrHeader_ProductVariant_Mapping on z.Id equals at.fkQuaneRexAttrHeaderId
                        where at.fkProductVariantId == ProductVariantId &&
                        z.ProductAttributeId == attributeid
                        select z.Id;

            // The Ids are materialised before the loop, so the removals do not run while the join
            // query is still being read.
            var query2 = (from z in query
                         select z ).ToList();

            foreach (var r in query2)
            {
                // The join yields one Id per link row, so a header linked twice to this variant
                // appears twice. Each pass re-queries after the previous SaveChanges and removes
                // one remaining link, so taking the first still clears duplicates. (FirstOrDefault:
                // MySql.Data.Entity 6.9.5 cannot generate Take(1) followed by SingleOrDefault.)
                QuaneRexAttrHeader_ProductVariant_Mapping mapping = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                                     where z.fkQuaneRexAttrHeaderId == r && z.fkProductVariantId == ProductVariantId
                                     select z).FirstOrDefault();
                en.QuaneRexAttrHeader_ProductVariant_Mapping.Remove(mapping);
                en.SaveChanges();

            }
            return;
        }

        /// <summary>
        /// The six recognised field names are "name" (lower case), "PriceAdjustment",
        /// "WeightAdjustment", "IsPreSelected", "DisplayOrder" and "ColorSquaresRgb"; any other
        /// name changes nothing. For example, ("PriceAdjustment", "1.50", true) with two linked
        /// values sets 1.50 on the detail and then on both values.
        /// </summary>
        public void UpdateAttrDetailSingleField(Int32 tmpDetId, string fldname, string fldvalue, bool blnApplyToProducts)
        {
            QuaneRexAttrDetail rDet = (from z in en.QuaneRexAttrDetails
                                       where z.Id == tmpDetId
                                       select z).SingleOrDefault();

            if (fldname == "name")
            {
                rDet.Name = fldvalue;
            }
            else if (fldname == "PriceAdjustment")
            {
                // Convert.ToDecimal parses with the current thread culture, so whether "1.50" or
                // "1,50" is read correctly depends on that culture; the propagation step below
                // parses the same way.
                rDet.PriceAdjustment = Convert.ToDecimal(fldvalue);
            }
            else if (fldname == "WeightAdjustment")
            {
                rDet.WeightAdjustment = Convert.ToDecimal(fldvalue);
            }
            else if (fldname == "IsPreSelected")
            {
                // Convert.ToBoolean accepts "True" or "false" in any letter case but throws on "1"
                // or "0".
                rDet.IsPreSelected = Convert.ToBoolean(fldvalue);
            }
            else if (fldname == "DisplayOrder")
            {
                rDet.DisplayOrder = Convert.ToInt32(fldvalue);
            }
            else if (fldname == "ColorSquaresRgb")
            {
                rDet.ColorSquaresRgb = fldvalue;
            }
            // The detail is committed before propagation starts, so an exception while updating
            // linked values leaves the detail changed and only some values updated.
            en.SaveChanges();

            //now copy it to the productvariant attribute value tables, if need be
            if (blnApplyToProducts == true)
            {
                // These link rows name the ProductAttributeValue rows that copy this detail.
                List<QuaneRexAttrDetail_PVAV_Mapping> rList = GetAllAttrDetail_PVAV_Mapping_ByfkQuaneRexAttrDetailid(tmpDetId);
                ProductAttributeValue rPVAVL;

                foreach (var r in rList)
                {
                    // The nullable key is compared directly in the query; when no value row
                    // matches, the link is treated as stale and goes to the else branch.
                    Int32? PVAVId = r.fkPVAVId;
                    rPVAVL = (from z in en.ProductAttributeValues
                              where z.Id == PVAVId
                              select z).SingleOrDefault();
                    // These branches mirror the detail branches, so each linked value receives the
                    // same parsed value as the detail.
                    if (rPVAVL != null)
                    {
                        if (fldname == "name")
                        {
                            rPVAVL.Name = fldvalue;
                        }
                        else if (fldname == "PriceAdjustment")
                        {
                            rPVAVL.PriceAdjustment = Convert.ToDecimal(fldvalue);
                        }
                        else if (fldname == "WeightAdjustment")
                        {
                            rPVAVL.WeightAdjustment = Convert.ToDecimal(fldvalue);
                        }
                        else if (fldname == "IsPreSelected")
                        {
                            rPVAVL.IsPreSelected = Convert.ToBoolean(fldvalue);
                        }
                        else if (fldname == "DisplayOrder")
                        {
                            rPVAVL.DisplayOrder = Convert.ToInt32(fldvalue);
                        }
                        else if (fldname == "ColorSquaresRgb")
                        {
                            rPVAVL.ColorSquaresRgb = fldvalue;

                        }
                        // Each value is committed separately, inside the loop.
                        en.SaveChanges();

                    }
                    else
                    {
                        //delete the mapping if the attribute value does not exist
                        DeleteAttrDetailPVAVMapping_By_PVAVId(Convert.ToInt32(PVAVId));
                    }

                }


            }

            return;
        }



        public Int32 InsertNewAttrDetail_PVAV_Mapping(QuaneRexAttrDetail_PVAV_Mapping model)
        {
            en.QuaneRexAttrDetail_PVAV_Mapping.Add(model);
            en.SaveChanges();
            return model.Id;
        }
        
        /// <summary>
        /// Returns the tracked link rows for one detail; UpdateAttrDetailSingleField walks this
        /// list to find the values to update.
        /// </summary>
        public List<QuaneRexAttrDetail_PVAV_Mapping> GetAllAttrDetail_PVAV_Mapping_ByfkQuaneRexAttrDetailid(int tmpid)
        {
            var query = from z in en.QuaneRexAttrDetail_PVAV_Mapping
                        where z.fkQuaneRexAttrDetailId == tmpid
                        select z;
            List<QuaneRexAttrDetail_PVAV_Mapping> rList = query.ToList();
            return (rList);
        }

        /// <summary>
        /// Returns the link rows pointing at one attribute value, whichever detail they belong to.
        /// </summary>
        public List<QuaneRexAttrDetail_PVAV_Mapping> GetAllAttrDetail_PVAV_Mapping_ByfkPVAVid(int tmpid)
        {
            var query = from z in en.QuaneRexAttrDetail_PVAV_Mapping
                        where z.fkPVAVId == tmpid
                        select z;
            List<QuaneRexAttrDetail_PVAV_Mapping> rList = query.ToList();
            return (rList);
        }

        /// <summary>
        /// Removes the single link identified by the detail and value pair.
        /// </summary>
        public void DeleteAttrDetail_PVAV_Mapping(int tmpfkQuanerexadminattrdetailid, int tmpfkPVAVId)
        {
            QuaneRexAttrDetail_PVAV_Mapping r = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                                                 where z.fkQuaneRexAttrDetailId == tmpfkQuanerexadminattrdetailid &&
                                                 z.fkPVAVId ==tmpfkPVAVId
                                                 select z).SingleOrDefault();
            en.QuaneRexAttrDetail_PVAV_Mapping.Remove(r);
            en.SaveChanges();
            return;
        }
        /// <summary>
        /// Collects the detail's links, then reloads each one by Id and removes it, with one
        /// SaveChanges per row.
        /// </summary>
        public void DeleteAttrDetailPVAVMapping_By_QuaneRexAttrDetailId(int tmpQuaneRexAttrDetailId )
        {
          var query = from z in en.QuaneRexAttrDetail_PVAV_Mapping
                           where z.fkQuaneRexAttrDetailId ==tmpQuaneRexAttrDetailId 
                           select z;
          List<QuaneRexAttrDetail_PVAV_Mapping> rList = query.ToList();
          QuaneRexAttrDetail_PVAV_Mapping o;

          foreach (var r in rList)
          {
              o = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                   where z.Id == r.Id
                   select z).SingleOrDefault();
              en.QuaneRexAttrDetail_PVAV_Mapping.Remove(o);
              en.SaveChanges();
          }
          return;
        }
        
        /// <summary>
        /// Removes every link to this value from any detail, not just one detail's link.
        /// UpdateAttrDetailSingleField calls it for a value that no longer exists.
        /// </summary>
        public void DeleteAttrDetailPVAVMapping_By_PVAVId(int tmpPVAVId)
        {
         var query = from z in en.QuaneRexAttrDetail_PVAV_Mapping
                          where z.fkPVAVId == tmpPVAVId
                          select z;
         List<QuaneRexAttrDetail_PVAV_Mapping> rList = query.ToList();
         QuaneRexAttrDetail_PVAV_Mapping o;

         foreach (var r in rList)
         {
             o = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                  where z.Id == r.Id
                  select z).SingleOrDefault();
             en.QuaneRexAttrDetail_PVAV_Mapping.Remove(o);
             en.SaveChanges();
         }
         return;
        }

        /// <summary>
        /// Clears the whole detail-value link table one row at a time, each row committed
        /// separately.
        /// </summary>
        public void DeleteAttrDetailPVAVMapping_All()
        {
            var query = from z in en.QuaneRexAttrDetail_PVAV_Mapping
                        select z;
            List<QuaneRexAttrDetail_PVAV_Mapping> rList = query.ToList();
            QuaneRexAttrDetail_PVAV_Mapping o;

            foreach (var r in rList)
            {
                o = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                     where z.Id == r.Id
                     select z).SingleOrDefault();
                en.QuaneRexAttrDetail_PVAV_Mapping.Remove(o);
                en.SaveChanges();
            }
            return;

        }


        /// <summary>
        /// Links a header to a product variant; the Id returned is the one present on the model
        /// after SaveChanges.
        /// </summary>
        public Int32 InsertNewAttrHeader_ProductVariant_Mapping(QuaneRexAttrHeader_ProductVariant_Mapping model)
        {
            en.QuaneRexAttrHeader_ProductVariant_Mapping.Add(model);
            en.SaveChanges();
            return model.Id;
        }

        /// <summary>
        /// Returns the tracked link rows for one header.
        /// </summary>
        public List<QuaneRexAttrHeader_ProductVariant_Mapping> GetAllAttrHeader_ProductVariant_Mapping_ByfkQuaneRexAttrHeaderid(int tmpid)
        {
            var query = from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                        where z.fkQuaneRexAttrHeaderId == tmpid
                        select z;
            List<QuaneRexAttrHeader_ProductVariant_Mapping> rList = query.ToList();
            return (rList);
        }

        /// <summary>
        /// Returns the tracked link rows for one product variant.
        /// </summary>
        public List<QuaneRexAttrHeader_ProductVariant_Mapping> GetAllAttrHeader_ProductVariant_Mapping_ByfkProductVariantId(int tmpid)
        {
            var query = from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                        where z.fkProductVariantId == tmpid
                        select z;
            List<QuaneRexAttrHeader_ProductVariant_Mapping> rList = query.ToList();
            return (rList);
        }

        /// <summary>
        /// Removes the single link identified by the header and variant pair.
        /// </summary>
        public void DeleteAttrHeader_ProductVariant_Mapping(int tmpfkQuanerexadminattrHeaderid, int tmpfkProductVariantId)
        {
            QuaneRexAttrHeader_ProductVariant_Mapping r = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                                                           where z.fkQuaneRexAttrHeaderId == tmpfkQuanerexadminattrHeaderid &&
                                                           z.fkProductVariantId == tmpfkProductVariantId
                                                           select z).SingleOrDefault();
            en.QuaneRexAttrHeader_ProductVariant_Mapping.Remove(r);
            en.SaveChanges();
            return;
        }
        /// <summary>
        /// Removes all of a header's product links, reloading each by Id and committing one row per
        /// SaveChanges.
        /// </summary>
        public void DeleteAttrHeaderProductVariantMapping_By_QuaneRexAttrHeaderId(int tmpQuaneRexAttrHeaderId)
        {
            var query = from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                        where z.fkQuaneRexAttrHeaderId == tmpQuaneRexAttrHeaderId
                        select z;
            List<QuaneRexAttrHeader_ProductVariant_Mapping> rList = query.ToList();
            QuaneRexAttrHeader_ProductVariant_Mapping o;

            foreach (var r in rList)
            {
                o = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                     where z.Id == r.Id
                     select z).SingleOrDefault();
                en.QuaneRexAttrHeader_ProductVariant_Mapping.Remove(o);
                en.SaveChanges();
            }
            return;
        }
    

        /// <summary>
        /// Removes every header link for one product variant, in the same one-row-per-save way.
        /// </summary>
        public void DeleteAttrHeaderProductVariantMapping_By_PVId(int tmpPVId)
        {
            var query = from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                        where z.fkProductVariantId == tmpPVId
                        select z;
            List<QuaneRexAttrHeader_ProductVariant_Mapping> rList = query.ToList();
            QuaneRexAttrHeader_ProductVariant_Mapping o;

            foreach (var r in rList)
            {
                o = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                     where z.Id == r.Id
                     select z).SingleOrDefault();
                en.QuaneRexAttrHeader_ProductVariant_Mapping.Remove(o);
                en.SaveChanges();
            }
            return;
        }

        /// <summary>
        /// Clears the whole header-product link table, committing each removal on its own.
        /// </summary>
        public void DeleteAttrHeaderProductVariantMapping_All()
        {
            var query = from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                        select z;
            List<QuaneRexAttrHeader_ProductVariant_Mapping> rList = query.ToList();
            QuaneRexAttrHeader_ProductVariant_Mapping o;

            foreach (var r in rList)
            {
                o = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                     where z.Id == r.Id
                     select z).SingleOrDefault();
                en.QuaneRexAttrHeader_ProductVariant_Mapping.Remove(o);
                en.SaveChanges();
            }
            return;

        }

    }
}
