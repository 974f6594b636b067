/*
 * Holds one row of product, variant and attribute identifiers plus an attribute name as plain
 * auto-properties, with no logic or validation.
 */
using System.Data.SqlClient;
using System.Data.Common;
using System.Data.Entity;

namespace QuaneRex.DAL
{
    public class clsPVAVMap
    {
        public virtual int ProductVariantAttributeId { get; set; }
        public virtual int ProductVariantId { get; set; }
        public virtual int ProductAttributeId { get; set; }
        public virtual string AttributeName { get; set; }
        public virtual int ProductAttributeMappingId { get; set; }
        public virtual int ProductId { get; set; }

    }
}
