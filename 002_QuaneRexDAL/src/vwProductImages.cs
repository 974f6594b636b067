using System;

namespace QuaneRex.DAL
{
    /// <summary>
    /// Flat shape with plain get and set members; unlike the other entities here it keeps no links
    /// in step.
    /// </summary>
    public class vwProductImages
    {
        public virtual Int32 PictureID { get; set; }

        public virtual Byte[] PictureBinary { get; set; }

        public virtual Int32 ProductPictureID { get; set; }

        public virtual Int32 ProductID { get; set; }

        public virtual String Name { get; set; }

        public virtual Int32 DisplayOrder { get; set; }

        public virtual String MimeType { get; set; }


        nopEntities en=new nopEntities();
    }
}
