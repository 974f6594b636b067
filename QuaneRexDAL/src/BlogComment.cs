/*
 * Holds a blog comment's text and keeps its two links consistent in both directions. One link is
 * to a BlogPost, mirrored by membership in that post's BlogComments collection and by the
 * BlogPostId key. The other is to a CustomerContent, whose Id this comment's Id must equal and
 * whose BlogComment points back here. Setting a navigation property runs a fixup that updates the
 * old and new partner and copies the partner's Id into the key, while setting a key to a value
 * that disagrees with the linked object drops that link.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public class BlogComment
    {
        private int _id;
        private int _blogPostId;

        #region Primitive Properties
    
        public virtual int Id
        {
            get { return _id; }
            set
            {
                // Id doubles as the link to CustomerContent, so moving it away from the content's
                // Id drops that content first. For example, a comment with Id 9 linked to content
                // 9 that is given Id 12 sets CustomerContent to null, which clears that content's
                // BlogComment if it pointed here.
                if (_id != value)
                {
                    if (CustomerContent != null && CustomerContent.Id != value)
                    {
                        CustomerContent = null;
                    }
                    _id = value;
                }
            }
        }
    
        public virtual string CommentText
        {
            get;
            set;
        }
    
        public virtual int BlogPostId
        {
            get { return _blogPostId; }
            set
            {
                if (_blogPostId != value)
                {
                    if (BlogPost != null && BlogPost.Id != value)
                    {
                        BlogPost = null;
                    }
                    _blogPostId = value;
                }
            }
        }

        #endregion

        #region Navigation Properties

        private BlogPost _blogPost;

        public virtual BlogPost BlogPost
        {
            get { return _blogPost; }
            set
            {
                // Assigning the same object again does nothing, so a partner that sets this
                // property back during its own fixup ends the round trip here.
                if (!ReferenceEquals(_blogPost, value))
                {
                    var previousValue = _blogPost;
                    _blogPost = value;
                    FixupBlogPost(previousValue);
                }
            }
        }

        private CustomerContent _customerContent;

        public virtual CustomerContent CustomerContent
        {
            get { return _customerContent; }
            set
            {
                if (!ReferenceEquals(_customerContent, value))
                {
                    var previousValue = _customerContent;
                    _customerContent = value;
                    FixupCustomerContent(previousValue);
                }
            }
        }

        #endregion

        #region Association Fixup
    
        private void FixupBlogPost(BlogPost previousValue)
        {
            if (previousValue != null && previousValue.BlogComments.Contains(this))
            {
                previousValue.BlogComments.Remove(this);
            }
    
            if (BlogPost != null)
            {
                if (!BlogPost.BlogComments.Contains(this))
                {
                    BlogPost.BlogComments.Add(this);
                }
    
                if (BlogPostId != BlogPost.Id)
                {
                    BlogPostId = BlogPost.Id;
                }
            }
        }
    
        private void FixupCustomerContent(CustomerContent previousValue)
        {
            if (previousValue != null && ReferenceEquals(previousValue.BlogComment, this))
            {
                previousValue.BlogComment = null;
            }
    
            if (CustomerContent != null)
            {
                CustomerContent.BlogComment = this;
                // The field is already set, so the Id setter finds CustomerContent.Id equal to the
                // new value and keeps the link. For example, a comment with Id 5 given content 9
                // takes Id 9.
                if (Id != CustomerContent.Id)
                {
                    Id = CustomerContent.Id;
                }
            }
        }

        #endregion
    }
}
