/*
 * Plain record for a product template: an id, a name, a view path and a display order, with no
 * relations or logic of its own.
 */
using System.Runtime.Serialization.Json;
using System.Xml.Serialization;
using System.Data.Entity.Core.EntityClient;
using System.Data.Entity.Core.Objects;
using System.Data.Entity.Core.Objects.DataClasses;

namespace QuaneRex.DAL
{
    public class ProductTemplate
    {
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

        public virtual string ViewPath
        {
            get;
            set;
        }

        public virtual int DisplayOrder
        {
            get;
            set;
        }


    }
}
