/*
 * Holds one row pairing two nullable integer keys, fkQuaneRexAttrHeaderId and fkProductVariantId,
 * with no navigation properties or fixup logic.
 */
using System;

namespace QuaneRex.DAL
{
    public partial class QuaneRexAttrHeader_ProductVariant_Mapping
    {
        public virtual int Id { get; set; }
        public virtual Nullable<int> fkQuaneRexAttrHeaderId { get; set; }
        public virtual Nullable<int> fkProductVariantId { get; set; }
    }
}
