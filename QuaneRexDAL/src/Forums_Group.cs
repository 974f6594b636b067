/*
 * Represents a forum group with its name, description, display order and UTC timestamps, and owns
 * the group's side of its one-to-many link to Forums_Forum. The Forums_Forum collection is created
 * lazily as a FixupCollection whose CollectionChanged event drives FixupForums_Forum, which sets
 * or clears each forum's Forums_Group back-reference.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public class Forums_Group
    {
        #region Primitive Properties
    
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
    
        public virtual string Description
        {
            get;
            set;
        }
    
        public virtual int DisplayOrder
        {
            get;
            set;
        }
    
        public virtual System.DateTime CreatedOnUtc
        {
            get;
            set;
        }
    
        public virtual System.DateTime UpdatedOnUtc
        {
            get;
            set;
        }

        #endregion

        #region Navigation Properties

        public virtual ICollection<Forums_Forum> Forums_Forum
        {
            get
            {
                // A null field, whether the group is new or the field was set to null, is replaced
                // on read by a FixupCollection that already has the handler attached, so the
                // getter never returns null.
                if (_forums_Forum == null)
                {
                    var newCollection = new FixupCollection<Forums_Forum>();
                    newCollection.CollectionChanged += FixupForums_Forum;
                    _forums_Forum = newCollection;
                }
                return _forums_Forum;
            }
            set
            {
                if (!ReferenceEquals(_forums_Forum, value))
                {
                    // Only FixupCollection instances get the handler. Assigning any other
                    // ICollection stores it as is, and changes to that collection run no fixup on
                    // the forums.
                    var previousValue = _forums_Forum as FixupCollection<Forums_Forum>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupForums_Forum;
                    }
                    _forums_Forum = value;
                    var newValue = value as FixupCollection<Forums_Forum>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupForums_Forum;
                    }
                }
            }
        }
        private ICollection<Forums_Forum> _forums_Forum;

        #endregion

        #region Association Fixup
    
        private void FixupForums_Forum(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (Forums_Forum item in e.NewItems)
                {
                    item.Forums_Group = this;
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (Forums_Forum item in e.OldItems)
                {
                    // A removed forum is cleared only if it still points at this group, so a forum
                    // already moved to another group keeps its new parent.
                    if (ReferenceEquals(item.Forums_Group, this))
                    {
                        item.Forums_Group = null;
                    }
                }
            }
        }

        #endregion
    }
}
