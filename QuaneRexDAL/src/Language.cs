/*
 * Describes one language record (name, culture, SEO code, flag image file name, right-to-left and
 * published flags, display order) and six collections of records that refer to it: blog posts,
 * customers, locale string resources, localized properties, news and polls. Every collection
 * follows one pattern: its getter creates a FixupCollection on first use and subscribes a matching
 * Fixup handler, its setter moves that subscription when the collection is replaced, and the
 * handler sets each added item's Language to this instance and clears it on removed items that
 * still point here. Adding an item to a collection is therefore enough to link it back.
 */
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Runtime.Serialization.Json;
using System.Xml.Serialization;
using System.Data.Entity.Core.EntityClient;
using System.Data.Entity.Core.Objects;
using System.Data.Entity.Core.Objects.DataClasses;

namespace QuaneRex.DAL
{
    public class Language
    {
        /// <summary>
        /// All six backing fields start null and are filled by their getters on first read, so a
        /// Language whose collections are never read allocates none of them.
        /// </summary>
        private ICollection<QuaneRex.DAL.BlogPost> _blogPosts;
        private ICollection<QuaneRex.DAL.Customer> _customers;
        private ICollection<QuaneRex.DAL.LocaleStringResource> _localeStringResources;
        private ICollection<QuaneRex.DAL.LocalizedProperty> _localizedProperties;
        private ICollection<QuaneRex.DAL.News> _news;
        private ICollection<QuaneRex.DAL.Poll> _polls;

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

        public virtual string LanguageCulture
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets unique SEO code
        /// </summary>
        public virtual string UniqueSeoCode
        {
            get;
            set;
        }

        public virtual string FlagImageFileName
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets a value indicating whether content is RTL
        /// </summary>
        public virtual bool Rtl
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets a value indicating whether a language is published
        /// </summary>
        public virtual bool Published
        {
            get;
            set;
        }

        public virtual int DisplayOrder
        {
            get;
            set;
        }


        /// <summary>
        /// Reading BlogPosts is the usual way in: adding a post to the returned collection raises
        /// CollectionChanged, and FixupBlogPosts then sets that post's Language.
        /// </summary>
        public virtual ICollection<QuaneRex.DAL.BlogPost> BlogPosts
        {
            get
            {
                // Once built here, the collection stays until the setter replaces it, so the
                // handler is attached to it only once.
                if (_blogPosts == null)
                {
                    var newCollection = new FixupCollection<QuaneRex.DAL.BlogPost>();
                    newCollection.CollectionChanged += FixupBlogPosts;
                    _blogPosts = newCollection;
                }
                return _blogPosts;
            }
            set
            {
                // Assigning the collection already held does nothing, which avoids unhooking and
                // re-hooking the same handler.
                if (!ReferenceEquals(_blogPosts, value))
                {
                    var previousValue = _blogPosts as FixupCollection<QuaneRex.DAL.BlogPost>;
                    if (previousValue != null)
                    {
                        // Unhooking first matters: otherwise the old collection, if still used
                        // elsewhere, would keep setting Language on its items to this instance.
                        previousValue.CollectionChanged -= FixupBlogPosts;
                    }
                    _blogPosts = value;
                    var newValue = value as FixupCollection<QuaneRex.DAL.BlogPost>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupBlogPosts;
                    }
                }
            }
        }

        /// <summary>
        /// Works like BlogPosts; through FixupCustomers, each customer added here gets this
        /// instance as its Language.
        /// </summary>
        public virtual ICollection<QuaneRex.DAL.Customer> Customers
        {
            get
            {
                if (_customers == null)
                {
                    var newCollection = new FixupCollection<QuaneRex.DAL.Customer>();
                    newCollection.CollectionChanged += FixupCustomers;
                    _customers = newCollection;
                }
                return _customers;
            }
            set
            {
                // If a plain ICollection such as a List is assigned, the cast below yields null,
                // no handler is attached, and later additions do not set Customer.Language.
                if (!ReferenceEquals(_customers, value))
                {
                    var previousValue = _customers as FixupCollection<QuaneRex.DAL.Customer>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupCustomers;
                    }
                    _customers = value;
                    var newValue = value as FixupCollection<QuaneRex.DAL.Customer>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupCustomers;
                    }
                }
            }
        }

        /// <summary>
        /// Same lazy creation and handler wiring, here for LocaleStringResource items, linked back
        /// through FixupLocaleStringResources.
        /// </summary>
        public virtual ICollection<QuaneRex.DAL.LocaleStringResource> LocaleStringResources
        {
            get
            {
                if (_localeStringResources == null)
                {
                    var newCollection = new FixupCollection<QuaneRex.DAL.LocaleStringResource>();
                    newCollection.CollectionChanged += FixupLocaleStringResources;
                    _localeStringResources = newCollection;
                }
                return _localeStringResources;
            }
            set
            {
                // Setting null detaches the handler from the old collection and stores null; the
                // next get then returns a fresh empty collection rather than null.
                if (!ReferenceEquals(_localeStringResources, value))
                {
                    var previousValue = _localeStringResources as FixupCollection<QuaneRex.DAL.LocaleStringResource>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupLocaleStringResources;
                    }
                    _localeStringResources = value;
                    var newValue = value as FixupCollection<QuaneRex.DAL.LocaleStringResource>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupLocaleStringResources;
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern for LocalizedProperty items; the handler is FixupLocalizedProperties.
        /// </summary>
        public virtual ICollection<QuaneRex.DAL.LocalizedProperty> LocalizedProperties
        {
            get
            {
                if (_localizedProperties == null)
                {
                    var newCollection = new FixupCollection<QuaneRex.DAL.LocalizedProperty>();
                    newCollection.CollectionChanged += FixupLocalizedProperties;
                    _localizedProperties = newCollection;
                }
                return _localizedProperties;
            }
            set
            {
                if (!ReferenceEquals(_localizedProperties, value))
                {
                    // The previous collection is read through an as cast because only a
                    // FixupCollection offers the CollectionChanged event to unsubscribe from.
                    var previousValue = _localizedProperties as FixupCollection<QuaneRex.DAL.LocalizedProperty>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupLocalizedProperties;
                    }
                    _localizedProperties = value;
                    var newValue = value as FixupCollection<QuaneRex.DAL.LocalizedProperty>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupLocalizedProperties;
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern for News items, handled by FixupNews; the property and its element type
        /// share the name News.
        /// </summary>
        public virtual ICollection<QuaneRex.DAL.News> News
        {
            get
            {
                if (_news == null)
                {
                    var newCollection = new FixupCollection<QuaneRex.DAL.News>();
                    newCollection.CollectionChanged += FixupNews;
                    _news = newCollection;
                }
                return _news;
            }
            set
            {
                if (!ReferenceEquals(_news, value))
                {
                    var previousValue = _news as FixupCollection<QuaneRex.DAL.News>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupNews;
                    }
                    _news = value;
                    var newValue = value as FixupCollection<QuaneRex.DAL.News>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupNews;
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern for Poll items, handled by FixupPolls.
        /// </summary>
        public virtual ICollection<QuaneRex.DAL.Poll> Polls
        {
            get
            {
                if (_polls == null)
                {
                    var newCollection = new FixupCollection<QuaneRex.DAL.Poll>();
                    newCollection.CollectionChanged += FixupPolls;
                    _polls = newCollection;
                }
                return _polls;
            }
            set
            {
                // Replacing the collection does not touch the Language of items already in the old
                // or the new collection; only later changes to the new one are handled.
                if (!ReferenceEquals(_polls, value))
                {
                    var previousValue = _polls as FixupCollection<QuaneRex.DAL.Poll>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupPolls;
                    }
                    _polls = value;
                    var newValue = value as FixupCollection<QuaneRex.DAL.Poll>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupPolls;
                    }
                }
            }
        }

        /// <summary>
        /// The sender is not read; the handler works only from the event's item lists, and new
        /// items are processed before old ones.
        /// </summary>
        private void FixupBlogPosts(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (QuaneRex.DAL.BlogPost item in e.NewItems)
                {
                    // Each added post gets this Language, whatever language it pointed to before.
                    item.Language = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (QuaneRex.DAL.BlogPost item in e.OldItems)
                {
                    // The check keeps a post that another Language has already claimed from being
                    // cleared when it leaves this collection.
                    if (ReferenceEquals(item.Language, this))
                    {
                        item.Language = null;
                    }
                }
            }
        }

        /// <summary>
        /// Mirrors FixupBlogPosts for customers: added ones point here, removed ones are cleared
        /// only while they still point here.
        /// </summary>
        private void FixupCustomers(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (QuaneRex.DAL.Customer item in e.NewItems)
                {
                    item.Language = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (QuaneRex.DAL.Customer item in e.OldItems)
                {
                    if (ReferenceEquals(item.Language, this))
                    {
                        item.Language = null;
                    }
                }
            }
        }

        /// <summary>
        /// For locale string resources. Because new items are handled first, an item listed in both
        /// NewItems and OldItems, as when an item is replaced by itself, ends with Language null.
        /// </summary>
        private void FixupLocaleStringResources(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (QuaneRex.DAL.LocaleStringResource item in e.NewItems)
                {
                    item.Language = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (QuaneRex.DAL.LocaleStringResource item in e.OldItems)
                {
                    if (ReferenceEquals(item.Language, this))
                    {
                        item.Language = null;
                    }
                }
            }
        }

        /// <summary>
        /// For localized properties. Either item list may be null, as an add carries no OldItems
        /// and a remove no NewItems, so each is checked before it is walked.
        /// </summary>
        private void FixupLocalizedProperties(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (QuaneRex.DAL.LocalizedProperty item in e.NewItems)
                {
                    item.Language = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (QuaneRex.DAL.LocalizedProperty item in e.OldItems)
                {
                    if (ReferenceEquals(item.Language, this))
                    {
                        item.Language = null;
                    }
                }
            }
        }

        /// <summary>
        /// For news items, with the same add-then-remove order.
        /// </summary>
        private void FixupNews(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (QuaneRex.DAL.News item in e.NewItems)
                {
                    item.Language = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (QuaneRex.DAL.News item in e.OldItems)
                {
                    if (ReferenceEquals(item.Language, this))
                    {
                        item.Language = null;
                    }
                }
            }
        }

        /// <summary>
        /// For polls; when both item lists are null, as for a reset, nothing changes on any item.
        /// </summary>
        private void FixupPolls(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (QuaneRex.DAL.Poll item in e.NewItems)
                {
                    item.Language = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (QuaneRex.DAL.Poll item in e.OldItems)
                {
                    if (ReferenceEquals(item.Language, this))
                    {
                        item.Language = null;
                    }
                }
            }
        }

    }
}
