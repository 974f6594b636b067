/*
 * Holds one campaign record as plain, settable properties: an integer Id, a Name, a Subject and
 * Body text, and a creation time kept in UTC. Every property is virtual, so a derived type can
 * override any of them.
 */
namespace QuaneRex.DAL
{
    using System;
    using System.Data.Entity.Core.EntityClient;
    using System.Data.Entity.Core.Objects;
    using System.Data.Entity.Core.Objects.DataClasses;

    public class Campaign
    {
        #region Navigation Properties
        #endregion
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
    
        public virtual string Subject
        {
            get;
            set;
        }
    
        public virtual string Body
        {
            get;
            set;
        }
    
        public virtual System.DateTime CreatedOnUtc
        {
            get;
            set;
        }

        #endregion
    }
}
