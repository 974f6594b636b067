/*
 * Downloadable file of a product: either a link (UseDownloadUrl, DownloadUrl) or the file itself
 * (DownloadBinary with its ContentType, Filename and Extension).
 */
namespace QuaneRex.DAL
{
    public partial class Download
    {
        public virtual int Id { get; set; }
        public virtual bool UseDownloadUrl { get; set; }
        public virtual string DownloadUrl { get; set; }
        public virtual byte[] DownloadBinary { get; set; }
        public virtual string ContentType { get; set; }
        public virtual string Filename { get; set; }
        public virtual string Extension { get; set; }
        public virtual bool IsNew { get; set; }
    }
}
