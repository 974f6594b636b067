/*
 * Holds a news item's columns plus a Language reference and a NewsComments collection, and keeps
 * both sides of each relationship consistent in memory. Assigning Language runs FixupLanguage,
 * which moves this item out of the old language's News collection, adds it to the new one's, and
 * copies the language's Id into LanguageId. Writing a different LanguageId instead drops a
 * Language whose Id no longer matches. Comments added to or removed from NewsComments raise
 * CollectionChanged, and its handler points each comment's News at this item or clears it.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class News
    {
        private int _languageId;
        private Language _language;
        private ICollection<NewsComment> _newsComments;

        #region Properties
        public virtual int Id { get; set; }
        public virtual int LanguageId
        {
            get { return _languageId; }
            set
            {
                if (_languageId != value)
                {
                    // A loaded Language with another Id would contradict the new key, so it is
                    // dropped; when FixupLanguage itself writes Language.Id here, the Ids match
                    // and Language is kept.
                    if (Language != null && Language.Id != value)
                    {
                        Language = null;
                    }
                    _languageId = value;
                }
            }
        }
        public virtual string Title { get; set; }
        public virtual string Short { get; set; }
        public virtual string Full { get; set; }
        public virtual bool Published { get; set; }
        public virtual Nullable<System.DateTime> StartDateUtc { get; set; }
        public virtual Nullable<System.DateTime> EndDateUtc { get; set; }
        public virtual bool AllowComments { get; set; }
        public virtual int ApprovedCommentCount { get; set; }
        public virtual int NotApprovedCommentCount { get; set; }
        public virtual System.DateTime CreatedOnUtc { get; set; }

        #endregion
        #region Navigation Properties
        public virtual Language Language
        {
            get
            {
                return _language;
            }
            set
            {
                // The reference check stops a repeated assignment of the same object from
                // re-running the fixup, which also keeps the two-way updates from looping.
                if (!ReferenceEquals(_language, value))
                {
                    var previousValue = _language;
                    _language = value;
                    FixupLanguage(previousValue);
                }
            }
        }
        public virtual ICollection<NewsComment> NewsComments
        {
            get
            {
                // Created lazily so that each News gets a FixupCollection already wired to
                // FixupNewsComments.
                if (_newsComments == null)
                {
                    var newCollection = new FixupCollection<NewsComment>();
                    newCollection.CollectionChanged += FixupNewsComments;
                    _newsComments = newCollection;
                }
                return _newsComments;
            }
            set
            {
                if (!ReferenceEquals(_newsComments, value))
                {
                    var previousValue = _newsComments as FixupCollection<NewsComment>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupNewsComments;
                    }
                    _newsComments = value;
                    var newValue = value as FixupCollection<NewsComment>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupNewsComments;
                    }
                }
            }
        }


        #region Association Fixup

        private void FixupLanguage(Language previousValue)
        {
            if (previousValue != null && previousValue.News.Contains(this))
            {
                previousValue.News.Remove(this);
            }

            if (Language != null)
            {
                // Contains stops this item from being added twice when the language side has
                // already inserted it. For example, assigning a Language with Id 3 while
                // LanguageId is 0 adds this item to its News and sets LanguageId to 3.
                if (!Language.News.Contains(this))
                {
                    Language.News.Add(this);
                }
                if (LanguageId != Language.Id)
                {
                    LanguageId = Language.Id;
                }
            }
        }

        private void FixupNewsComments(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (NewsComment item in e.NewItems)
                {
                    item.News = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (NewsComment item in e.OldItems)
                {
                    // A removed comment is cleared only if it still points here, so one already
                    // moved to another News keeps its new owner.
                    if (ReferenceEquals(item.News, this))
                    {
                        item.News = null;
                    }
                }
            }
        }

        #endregion
        #endregion
    }
}
