/*
 * Plain data holder for a weight measure: name, system keyword, decimal Ratio and display order,
 * all auto-implemented properties with no checks, links or fixup logic.
 */
namespace QuaneRex.DAL
{
    public class MeasureWeight
    {
        #region Primitive Properties
    
        public virtual int Id
        {
            get;
            set;
        }
    
        public virtual string Name
        {
            get;
            set;
        }
    
        public virtual string SystemKeyword
        {
            get;
            set;
        }
    
        public virtual decimal Ratio
        {
            get;
            set;
        }
    
        public virtual int DisplayOrder
        {
            get;
            set;
        }

        #endregion
    }
}
