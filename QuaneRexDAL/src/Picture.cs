/*
 * Stored image: the bytes, their MIME type, the SEO file name and the alt/title texts. Products
 * reach it through Product_Picture_Mapping.
 */
namespace QuaneRex.DAL
{
    public partial class Picture
    {
        public virtual int Id { get; set; }
        public virtual byte[] PictureBinary { get; set; }
        public virtual string MimeType { get; set; }
        public virtual string SeoFilename { get; set; }
        public virtual string AltAttribute { get; set; }
        public virtual string TitleAttribute { get; set; }
        public virtual bool IsNew { get; set; }
    }
}
