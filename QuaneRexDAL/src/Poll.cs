/*
 * Holds a poll's settings and keeps two relationships consistent. The first is the many-to-one
 * link to its Language, with the LanguageId key kept in step. The second is the one-to-many
 * PollAnswers collection, whose items get their Poll pointer set or cleared as they are added or
 * removed. The Language setter stores the new value before FixupLanguage runs, and PollAnswers is
 * created on first read with its fixup handler attached.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class Poll
    {
        private int _languageId;
        private Language _language;
        private ICollection<PollAnswer> _pollAnswers;
    
        public virtual int Id { get; set; }
        /// <summary>
        /// Setting a key that differs from the loaded Language's Id drops that Language. For
        /// example, with a Language of Id 2 loaded, setting LanguageId to 3 leaves Language null
        /// and LanguageId 3.
        /// </summary>
        public virtual int LanguageId
        {
            get { return _languageId; }
            set
            {
                if (_languageId != value)
                {
                    if (Language != null && Language.Id != value)
                    {
                        Language = null;
                    }
                    _languageId = value;
                }
            }
        }
        public virtual string Name { get; set; }
        public virtual string SystemKeyword { get; set; }
        public virtual bool Published { get; set; }
        public virtual bool ShowOnHomePage { get; set; }
        public virtual bool AllowGuestsToVote { get; set; }
        public virtual int DisplayOrder { get; set; }
        public virtual Nullable<System.DateTime> StartDateUtc { get; set; }
        public virtual Nullable<System.DateTime> EndDateUtc { get; set; }
    
        public virtual Language Language
        {
            get { return _language; }
            set
            {
                if (!ReferenceEquals(_language, value))
                {
                    var previousValue = _language;
                    _language = value;
                    FixupLanguage(previousValue);
                }
            }
        }
        public virtual ICollection<PollAnswer> PollAnswers
        {
            get
            {
                if (_pollAnswers == null)
                {
                    var newCollection = new FixupCollection<PollAnswer>();
                    newCollection.CollectionChanged += FixupPollAnswers;
                    _pollAnswers = newCollection;
                }
                return _pollAnswers;
            }
            set
            {
                // Same-instance assignment is ignored. The handler moves to the new collection
                // only if it is a FixupCollection, and answers already in either collection keep
                // their Poll pointer.
                if (!ReferenceEquals(_pollAnswers, value))
                {
                    var previousValue = _pollAnswers as FixupCollection<PollAnswer>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupPollAnswers;
                    }
                    _pollAnswers = value;
                    var newValue = value as FixupCollection<PollAnswer>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupPollAnswers;
                    }
                }
            }
        }
    
        /// <summary>
        /// Moves this poll from the old language's Polls to the new one's, adding only if absent,
        /// then copies Language.Id into LanguageId. Because _language is already set, the key
        /// setter sees matching Ids and keeps the reference.
        /// </summary>
        private void FixupLanguage(Language previousValue)
        {
            if (previousValue != null && previousValue.Polls.Contains(this))
            {
                previousValue.Polls.Remove(this);
            }
    
            if (Language != null)
            {
                if (!Language.Polls.Contains(this))
                {
                    Language.Polls.Add(this);
                }
                if (LanguageId != Language.Id)
                {
                    LanguageId = Language.Id;
                }
            }
        }
    
        /// <summary>
        /// Added answers point at this poll. Removed answers lose their Poll pointer only while it
        /// still refers to this poll, and notifications with no item lists change nothing.
        /// </summary>
        private void FixupPollAnswers(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (PollAnswer item in e.NewItems)
                {
                    item.Poll = this;
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (PollAnswer item in e.OldItems)
                {
                    if (ReferenceEquals(item.Poll, this))
                    {
                        item.Poll = null;
                    }
                }
            }
        }
    }
}
