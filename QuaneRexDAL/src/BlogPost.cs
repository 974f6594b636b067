/*
 * Blog post row; its key, comments and language are what the BlogComment and Language fixups touch.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class BlogPost
    {
        public virtual int Id { get; set; }
        public virtual ICollection<BlogComment> BlogComments
        {
            get { return _blogComments ?? (_blogComments = new FixupCollection<BlogComment>()); }
            set { _blogComments = value; }
        }
        private ICollection<BlogComment> _blogComments;
        public virtual Language Language { get; set; }
    }
}
