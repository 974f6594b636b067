/*
 * Holds one row pairing two nullable integer keys, fkQuaneRexAttrDetailId and fkPVAVId, with no
 * navigation properties or fixup logic.
 */
using System;

namespace QuaneRex.DAL
{
    public partial class QuaneRexAttrDetail_PVAV_Mapping
    {
        public virtual int Id { get; set; }
        public virtual Nullable<int> fkQuaneRexAttrDetailId { get; set; }
        public virtual Nullable<int> fkPVAVId { get; set; }
    }
}
