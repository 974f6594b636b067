/*
 * One detail (value) of a QuaneRex attribute header: the name and the adjustments copied into
 * the product attribute values mapped to it.
 */
using System;

namespace QuaneRex.DAL
{
    public partial class QuaneRexAttrDetail
    {
        public virtual int Id { get; set; }
        public virtual Nullable<int> fkQuaneRexAttrHeaderId { get; set; }
        public virtual string Name { get; set; }
        public virtual decimal PriceAdjustment { get; set; }
        public virtual decimal WeightAdjustment { get; set; }
        public virtual bool IsPreSelected { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual string ColorSquaresRgb { get; set; }
    }
}
