/*
 * One row of the manufacturer spreadsheet (svcManufacturer.GetDataForExport). Its public properties,
 * in this order, are the sheet's columns; the import reads them back by name.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class ManufacturerImport
    {
        public virtual string ProcessThis { get; set; }
        public virtual string Name { get; set; }
        public virtual bool AllowCustomersToSelectPageSize { get; set; }
        public virtual DateTime CreatedOnUtc { get; set; }
        public virtual bool Deleted { get; set; }
        public virtual string Description { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual int ManufacturerTemplateId { get; set; }
        public virtual string MetaDescription { get; set; }
        public virtual string MetaKeywords { get; set; }
        public virtual string MetaTitle { get; set; }
        public virtual int PageSize { get; set; }
        public virtual string PageSizeOptions { get; set; }
        public virtual string PriceRanges { get; set; }
        public virtual bool Published { get; set; }
    }
}
