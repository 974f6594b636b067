/*
 * Holds one answer of a poll, with its name, vote count and display order, and keeps two relations
 * in sync: the owning Poll, held by reference and by PollId, and the CustomerContent records that
 * point to this answer. Setting Poll removes the answer from the previous poll's PollAnswers, adds
 * it to the new poll's list and copies the poll's Id into PollId. Setting PollId to a number other
 * than the loaded poll's Id drops the Poll reference. CustomerContents is a lazily built
 * FixupCollection whose handler sets or clears each item's PollAnswer.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Runtime.Serialization.Json;
using System.Xml.Serialization;
using System.Data.Entity.Core.EntityClient;
using System.Data.Entity.Core.Objects;
using System.Data.Entity.Core.Objects.DataClasses;
using System.Linq;

namespace QuaneRex.DAL
{
    public class PollAnswer
    {
        private int _pollId;
        private QuaneRex.DAL.Poll _poll;
        private ICollection<QuaneRex.DAL.CustomerContent> _customerContents;

        public virtual int Id
        {
            get;
            set;
        }

        public virtual int PollId
        {
            get
            {
                return _pollId;
            }
            set
            {
                // For example, with Poll loaded at Id 3, setting PollId to 3 leaves Poll in place,
                // while setting 8 first clears Poll, which takes this answer out of poll 3's
                // PollAnswers, and then stores 8.
                if (_pollId != value)
                {
                    if (Poll != null && Poll.Id != value)
                    {
                        Poll = null;
                    }
                    _pollId = value;
                }
            }
        }

        public virtual string Name
        {
            get;
            set;
        }

        public virtual int NumberOfVotes
        {
            get;
            set;
        }

        public virtual int DisplayOrder
        {
            get;
            set;
        }


        public virtual QuaneRex.DAL.Poll Poll
        {
            get
            {
                return _poll;
            }
            set
            {
                if (!ReferenceEquals(_poll, value))
                {
                    var previousValue = _poll;
                    // The new poll is stored before FixupPoll runs, so the PollId assignment
                    // inside it finds a matching Poll.Id and keeps the reference.
                    _poll = value;
                    FixupPoll(previousValue);
                }
            }
        }


        public virtual ICollection<QuaneRex.DAL.CustomerContent> CustomerContents
        {
            get
            {
                if (_customerContents == null)
                {
                    var newCollection = new FixupCollection<QuaneRex.DAL.CustomerContent>();
                    newCollection.CollectionChanged += FixupCustomerContents;
                    _customerContents = newCollection;
                }
                return _customerContents;
            }
            set
            {
                if (!ReferenceEquals(_customerContents, value))
                {
                    var previousValue = _customerContents as FixupCollection<QuaneRex.DAL.CustomerContent>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupCustomerContents;
                    }
                    _customerContents = value;
                    var newValue = value as FixupCollection<QuaneRex.DAL.CustomerContent>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupCustomerContents;
                    }
                }
            }
        }

        private void FixupPoll(QuaneRex.DAL.Poll previousValue)
        {
            // Removal from the old poll comes first, so a move between polls does not leave this
            // answer in both lists.
            if (previousValue != null && previousValue.PollAnswers.Contains(this))
            {
                previousValue.PollAnswers.Remove(this);
            }

            if (Poll != null)
            {
                if (!Poll.PollAnswers.Contains(this))
                {
                    Poll.PollAnswers.Add(this);
                }
                if (PollId != Poll.Id)
                {
                    PollId = Poll.Id;
                }
            }
        }

        private void FixupCustomerContents(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (QuaneRex.DAL.CustomerContent item in e.NewItems)
                {
                    // Any content added to CustomerContents is pointed at this answer, replacing
                    // its previous PollAnswer.
                    item.PollAnswer = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (QuaneRex.DAL.CustomerContent item in e.OldItems)
                {
                    if (ReferenceEquals(item.PollAnswer, this))
                    {
                        item.PollAnswer = null;
                    }
                }
            }
        }

    }
}
