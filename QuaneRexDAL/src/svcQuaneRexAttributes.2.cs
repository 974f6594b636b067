/*
 * Provides data access over one shared entity context for four tables: attribute headers, their
 * detail rows, detail-to-product-variant-attribute-value (PVAV) mappings, and
 * header-to-product-variant mappings. Every method reads or changes rows through the same context
 * `en`, so entities loaded by one call stay tracked for later calls. Each write ends with its own
 * SaveChanges, and multi-row deletes save once per row, so a failure part-way leaves the earlier
 * rows already removed. UpdateAttrDetailSingleField is the main cross-table path: it edits a
 * detail row, then can copy the same edit onto every product variant attribute value mapped to
 * that detail.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public partial class svcQuaneRexAttributes
    {
        /// <summary>
        /// Single context shared by every method of this instance; SaveChanges on it commits all
        /// pending changes it tracks, not only those made by the current method.
        /// </summary>
        nopEntities en = new nopEntities();
        svcAttributes svcAttributes = new svcAttributes();

        /// <summary>
        /// Admin Attribute Tables not being Created, Test here
        /// </summary>
        public int TestIfNoTables()
        {
            // Returns the first header Id found, or 0 when the table is empty, because
            // SingleOrDefault over Take(1) yields the int default.
            var c = 0;
            try
            {
                c = (from z in en.QuaneRexAttrHeaders
                     select z.Id).Take(1).SingleOrDefault(); 
            }
            catch
            {
                // Any exception from the query also yields 0, so callers cannot tell an empty
                // table from one that could not be queried.
                c = 0;
            }
             
            return c;

        }
        #region QuaneRexAttrHeader Methods
        /// <summary>
        /// Returns a list that holds the one header with this Id, or an empty list when none
        /// matches.
        /// </summary>
        public List<QuaneRexAttrHeader> GetAllAttrHeaderById(int tmpID)
        {
            var c = (from z in en.QuaneRexAttrHeaders
                     where z.Id == tmpID
                     select z).ToList();
            return c;
        }
        public int InsertNewAttrHeader(QuaneRexAttrHeader model)
        {
            // After SaveChanges the context writes the store-generated key back into model, so Id
            // is read only after the save.
            en.QuaneRexAttrHeaders.AddObject(model);
            en.SaveChanges();
            return model.Id;
        }
        public void UpdateAttrHeader(QuaneRexAttrHeader model)
        {
            // The Id must exist: SingleOrDefault returns null when no row matches, and the
            // assignments below need a row.
            var c = (from z in en.QuaneRexAttrHeaders
                     where z.Id == model.Id
                     select z).SingleOrDefault();
            // The stored date is replaced with today's date on every update, whatever value model
            // carries.
            c.crdate = System.DateTime.Today;
            c.GroupName = model.GroupName;
            c.ProductAttributeId = model.ProductAttributeId;
            en.SaveChanges();
        }

        public void DeleteAttrHeader(int tmpId)
        {
            // Detail rows of the header are removed first, each with its own save, before the
            // header itself is deleted.
            var attrvaluelst = GetAllAttrDetailByHeaderId(tmpId);
            foreach (QuaneRexAttrDetail tmpAttDet in attrvaluelst)
            {
                DeleteAttrDetail(tmpAttDet.Id);
            }
            var c = (from z in en.QuaneRexAttrHeaders
                     where z.Id == tmpId
                     select z).SingleOrDefault();
            en.QuaneRexAttrHeaders.DeleteObject(c);
            en.SaveChanges();
        }
        public void DeleteAttrHeaderAll()
        {
            // Each header is looked up again by Id in the shared context and saved one at a time.
            var lst = GetAllAttrHeaders();
            foreach (var tmp in lst)
            {
                var c = (from z in en.QuaneRexAttrHeaders
                         where z.Id == tmp.Id
                         select z).SingleOrDefault();
                en.QuaneRexAttrHeaders.DeleteObject(c);
                en.SaveChanges();
            }
        }



        /// <summary>
        /// Sets one column chosen by name; any other fldname changes nothing, though SaveChanges
        /// still runs.
        /// </summary>
        public void UpdateAttrHeaderSingleField(int tmpHeaderId, string fldname, string fldvalue)
        {
            // The name "AttributeName" sets ProductAttributeId, so fldvalue must parse as an int:
            // "12" stores 12, and Convert.ToInt32 turns a null string into 0.
            if (fldname == "AttributeName")
            {
                var c = (from z in en.QuaneRexAttrHeaders
                         where z.Id == tmpHeaderId
                         select z).SingleOrDefault();
                c.ProductAttributeId = Convert.ToInt32(fldvalue);
            }
            else if (fldname == "GroupName")
            {
                var c = (from z in en.QuaneRexAttrHeaders
                         where z.Id == tmpHeaderId
                         select z).SingleOrDefault();
                c.GroupName = fldvalue;
            }
            en.SaveChanges();
        }


        #endregion

        #region QuaneRexAttrDetail Methods

        public List<QuaneRexAttrDetail> GetAllAttrDetail()
        {
            var c = (from z in en.QuaneRexAttrDetails
                     select z).ToList();
            return c;
        }

        /// <summary>
        /// Filters on the same foreign key as GetAllAttrDetailByQuaneRexAttrHeaderId, so both
        /// return the same rows.
        /// </summary>
        public List<QuaneRexAttrDetail> GetAllAttrDetailByHeaderId(int tmpheaderId)
        {
            var c = (from z in en.QuaneRexAttrDetails
                     where z.fkQuaneRexAttrHeaderId == tmpheaderId
                     select z).ToList();
            return c;
        }
        public List<QuaneRexAttrDetail> GetAllAttrDetailById(int tmpid)
        {
            var c = (from z in en.QuaneRexAttrDetails
                     where z.Id == tmpid
                     select z).ToList();
            return c;
        }

        public List<QuaneRexAttrDetail> GetAllAttrDetailByQuaneRexAttrHeaderId(int tmpid)
        {
            var c = (from z in en.QuaneRexAttrDetails
                     where z.fkQuaneRexAttrHeaderId == tmpid
                     select z).ToList();
            return c;
        }
        public int InsertNewAttrDetail(QuaneRexAttrDetail model)
        {
            en.QuaneRexAttrDetails.AddObject(model);
            en.SaveChanges();
            return model.Id;
        }

        /// <summary>
        /// The Id is expected to exist; the row is removed and saved at once.
        /// </summary>
        public void DeleteAttrDetail(int tmpId)
        {
            var c = (from z in en.QuaneRexAttrDetails
                     where z.Id == tmpId
                     select z).SingleOrDefault();
            en.QuaneRexAttrDetails.DeleteObject(c);
            en.SaveChanges();
        }
        public void DeleteAttrDetailAll()
        {
            var lst = GetAllAttrDetail();
            foreach (var tmp in lst)
            {
                var c = (from z in en.QuaneRexAttrDetails
                         where z.Id == tmp.Id
                         select z).SingleOrDefault();
                en.QuaneRexAttrDetails.DeleteObject(c);
                en.SaveChanges();
            }
        }

        /// <summary>
        /// Removes only the header-to-variant mapping rows; the headers and their detail rows stay
        /// in place.
        /// </summary>
        public void DeleteQuaneRexTableEntries(int attributeid, int ProductVariantId)
        {
            // Finds headers for this product attribute that are mapped to this variant; the join
            // returns a header Id once per matching mapping row.
            var lsdHeaderIdList = (from z in en.QuaneRexAttrHeaders
                     join at in en.QuaneRexAttrHeader_ProductVariant_Mapping on z.Id equals at.fkQuaneRexAttrHeaderId
                     where at.fkProductVariantId == ProductVariantId && z.ProductAttributeId == attributeid
                     select z.Id).ToList();
            // For example, header 5 mapped twice to variant 9 gives [5, 5], and the two passes
            // each delete one of those mapping rows.
            foreach (var n in lsdHeaderIdList)
            {
            // Take(1) keeps SingleOrDefault from failing when several mapping rows share the same
            // header and variant.
            var c = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                    where z.fkQuaneRexAttrHeaderId == n
                    && z.fkProductVariantId == ProductVariantId
                    select z).Take(1).SingleOrDefault();
                en.QuaneRexAttrHeader_ProductVariant_Mapping.DeleteObject(c);
                en.SaveChanges();
            }

        }




        /// <summary>
        /// Sets one column of a detail row by field name and, when blnApplyToProducts is true,
        /// writes the same value to each product variant attribute value mapped to that detail.
        /// </summary>
        public void UpdateAttrDetailSingleField(int tmpDetId, string fldname, string fldvalue,bool blnApplyToProducts)
        {
            //get Detail Item/

            var c = (from z in en.QuaneRexAttrDetails
                     where z.Id == tmpDetId
                     select z).SingleOrDefault();



            // Field names are matched case-sensitively; "name" is lower case here, unlike the
            // other names. Values are parsed with Convert, so "True" or "false" both work for
            // IsPreSelected, and "2.5" sets a decimal adjustment of 2.5.
            if (fldname == "name")
            {
                c.Name = fldvalue;
            }
            else if (fldname == "PriceAdjustment")
            {
                c.PriceAdjustment = Convert.ToDecimal(fldvalue);
            }
            else if (fldname == "WeightAdjustment")
            {
                c.WeightAdjustment = Convert.ToDecimal(fldvalue);
            }
            else if (fldname == "IsPreSelected")
            {
                c.IsPreSelected = Convert.ToBoolean(fldvalue);
            }
            else if (fldname == "DisplayOrder")
            {
                c.DisplayOrder = Convert.ToInt32(fldvalue);
            }
            // The detail row is saved before propagation starts, so its change persists even if a
            // later step fails.
            en.SaveChanges();


            // The mapping list is loaded with ToList before the loop, so deleting mappings inside
            // the loop does not disturb the enumeration.
            if(blnApplyToProducts == true)
            {
                //got all the  existing PVAV Values  
                var lst = GetAllAttrDetail_PVAV_Mapping_ByfkQuaneRexAttrDetailid(tmpDetId);

                foreach (QuaneRexAttrDetail_PVAV_Mapping lstsngle in lst)
                {
                    var quaneRexPVAVId = lstsngle.fkPVAVId;
                    var quaneRexPVAVValById = lstsngle.Id;

                    var en2 = (from z in en.ProductVariantAttributeValues
                               where z.Id == quaneRexPVAVId
                               select z).SingleOrDefault();
                    if (en2 != null)
                    {

                        // Uses the same field-name branches as the detail update, so the detail
                        // and its linked values receive identical data.
                        if (fldname == "name")
                        {
                            en2.Name = fldvalue;
                        }
                        else if (fldname == "PriceAdjustment")
                        {
                            en2.PriceAdjustment = Convert.ToDecimal(fldvalue);
                        }
                        else if (fldname == "WeightAdjustment")
                        {
                            en2.WeightAdjustment = Convert.ToDecimal(fldvalue);
                        }
                        else if (fldname == "IsPreSelected")
                        {
                            en2.IsPreSelected = Convert.ToBoolean(fldvalue);
                        }
                        else if (fldname == "DisplayOrder")
                        {
                            en2.DisplayOrder = Convert.ToInt32(fldvalue);
                        }
                        // Each linked value is saved separately as it is updated.
                        en.SaveChanges();
                    }
                    else
                    {
                        //ProudctVariantAttribue Value or PVAV does not exists for some reason
                        //that means its ProducVariantAttribueValueId is not found.
                        //we can delete the  QuaneRexAttrDetail_PVAV_Mapping simce it will be useless entry
                        DeleteAttrDetailPVAVMapping_By_PVAVId(Convert.ToInt32(quaneRexPVAVId));
                    }
                }
            }
        }
        #endregion


        #region QuaneRexAttrDetail_PVAV_Mapping Methods

        /// <summary>
        /// The generated Id is available only after SaveChanges, as with the other insert methods.
        /// </summary>
        public int InsertNewAttrDetail_PVAV_Mapping(QuaneRexAttrDetail_PVAV_Mapping model)
        {
            en.QuaneRexAttrDetail_PVAV_Mapping.AddObject(model);
            en.SaveChanges();
            return model.Id;
        }


        public List<QuaneRexAttrDetail_PVAV_Mapping> GetAllAttrDetail_PVAV_Mapping_ByfkQuaneRexAttrDetailid(int tmpid)
        {
            var c = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                     where z.fkQuaneRexAttrDetailId == tmpid
                     select z).ToList();
            return c;
        }
        public List<QuaneRexAttrDetail_PVAV_Mapping> GetAllAttrDetail_PVAV_Mapping_ByfkPVAVid(int tmpid)
        {
            var c = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                     where z.fkPVAVId == tmpid
                     select z).ToList();
            return c;
        }
        /// <summary>
        /// The detail and PVAV pair is expected to be unique: SingleOrDefault throws when more than
        /// one row matches.
        /// </summary>
        public void DeleteAttrDetail_PVAV_Mapping(int tmpfkQuanerexadminattrdetailid, int tmpfkPVAVId)
        {
            var c = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                     where z.fkQuaneRexAttrDetailId == tmpfkQuanerexadminattrdetailid
                     && z.fkPVAVId == tmpfkPVAVId
                     select z).SingleOrDefault();
            en.QuaneRexAttrDetail_PVAV_Mapping.DeleteObject(c);
            en.SaveChanges();
        }


        /// <summary>
        /// Loads the matching rows first, then looks each one up again by Id, deleting and saving
        /// it one at a time.
        /// </summary>
        public void DeleteAttrDetailPVAVMapping_By_QuaneRexAttrDetailId(int tmpQuaneRexAttrDetailId)
        {
            var lst = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                       where z.fkQuaneRexAttrDetailId == tmpQuaneRexAttrDetailId
                       select z).ToList();
            foreach (QuaneRexAttrDetail_PVAV_Mapping t in lst)
            {
                var c = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                         where z.Id == t.Id
                         select z).SingleOrDefault();
                en.QuaneRexAttrDetail_PVAV_Mapping.DeleteObject(c);
                en.SaveChanges();
            }
        }

        /// <summary>
        /// Called from UpdateAttrDetailSingleField to drop mappings whose product variant attribute
        /// value no longer exists.
        /// </summary>
        public void DeleteAttrDetailPVAVMapping_By_PVAVId(int tmpPVAVId)
        {
            var lst = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                       where z.fkPVAVId == tmpPVAVId
                       select z).ToList();
            foreach (QuaneRexAttrDetail_PVAV_Mapping t in lst)
            {
                var c = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                         where z.Id == t.Id
                         select z).SingleOrDefault();
                en.QuaneRexAttrDetail_PVAV_Mapping.DeleteObject(c);
                en.SaveChanges();
            }
        }

        /// <summary>
        /// Deletes every mapping row, issuing one save per row.
        /// </summary>
        public void DeleteAttrDetailPVAVMapping_All()
        {
            var lst = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                       select z).ToList();
            foreach (QuaneRexAttrDetail_PVAV_Mapping tmp in lst)
            {
                var c = (from z in en.QuaneRexAttrDetail_PVAV_Mapping
                         where z.Id == tmp.Id
                         select z).SingleOrDefault();
                en.QuaneRexAttrDetail_PVAV_Mapping.DeleteObject(c);
                en.SaveChanges();
            }
        }
        #endregion


        #region QuaneRexAttrHeader_ProductVariant_Mapping Methods

        /// <summary>
        /// Returns the store-generated key that SaveChanges writes back into model.
        /// </summary>
        public int InsertNewAttrHeader_ProductVariant_Mapping(QuaneRexAttrHeader_ProductVariant_Mapping model)
        {
            en.QuaneRexAttrHeader_ProductVariant_Mapping.AddObject(model);
            en.SaveChanges();
            return model.Id;
        }


        public List<QuaneRexAttrHeader_ProductVariant_Mapping> GetAllAttrHeader_ProductVariant_Mapping_ByfkQuaneRexAttrHeaderid(int tmpid)
        {
            var c = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                     where z.fkQuaneRexAttrHeaderId == tmpid
                     select z).ToList();
            return c;
        }
        public List<QuaneRexAttrHeader_ProductVariant_Mapping> GetAllAttrHeader_ProductVariant_Mapping_ByfkProductVariantId(int tmpid)
        {
            var c = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                     where z.fkProductVariantId == tmpid
                     select z).ToList();
            return c;
        }
        /// <summary>
        /// The header and variant pair is expected to be unique; SingleOrDefault throws when
        /// several rows match.
        /// </summary>
        public void DeleteAttrHeader_ProductVariant_Mapping(int tmpfkQuanerexadminattrHeaderid, int tmpfkProductVariantId)
        {
            var c = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                     where z.fkQuaneRexAttrHeaderId == tmpfkQuanerexadminattrHeaderid
                     && z.fkProductVariantId == tmpfkProductVariantId
                     select z).SingleOrDefault();
            en.QuaneRexAttrHeader_ProductVariant_Mapping.DeleteObject(c);
            en.SaveChanges();
        }


        /// <summary>
        /// Removes all variant mappings of one header, saving after each row.
        /// </summary>
        public void DeleteAttrHeaderProductVariantMapping_By_QuaneRexAttrHeaderId(int tmpQuaneRexAttrHeaderId)
        {
            var lst = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                       where z.fkQuaneRexAttrHeaderId == tmpQuaneRexAttrHeaderId
                       select z).ToList();
            foreach (QuaneRexAttrHeader_ProductVariant_Mapping t in lst)
            {
                var c = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                         where z.Id == t.Id
                         select z).SingleOrDefault();
                en.QuaneRexAttrHeader_ProductVariant_Mapping.DeleteObject(c);
                en.SaveChanges();
            }
        }

        /// <summary>
        /// Removes all header mappings of one product variant, saving after each row.
        /// </summary>
        public void DeleteAttrHeaderProductVariantMapping_By_PVId(int tmpPVId)
        {
            var lst = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                       where z.fkProductVariantId  == tmpPVId
                       select z).ToList();
            foreach (QuaneRexAttrHeader_ProductVariant_Mapping t in lst)
            {
                var c = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                         where z.Id == t.Id
                         select z).SingleOrDefault();
                en.QuaneRexAttrHeader_ProductVariant_Mapping.DeleteObject(c);
                en.SaveChanges();
            }
        }

        /// <summary>
        /// Clears the whole header-to-variant mapping table one row and one save at a time.
        /// </summary>
        public void DeleteAttrHeaderProductVariantMapping_All()
        {
            var lst = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                       select z).ToList();
            foreach (QuaneRexAttrHeader_ProductVariant_Mapping tmp in lst)
            {
                var c = (from z in en.QuaneRexAttrHeader_ProductVariant_Mapping
                         where z.Id == tmp.Id
                         select z).SingleOrDefault();
                en.QuaneRexAttrHeader_ProductVariant_Mapping.DeleteObject(c);
                en.SaveChanges();
            }
        }

        #endregion
    }
}
