/*
 * Describes a kind of activity log entry with an id, keyword, name and enabled flag, and keeps its
 * one-to-many link to ActivityLog entries consistent in memory. The ActivityLogs collection is
 * created on first read and watched for changes. Each added entry is pointed back at this type,
 * and each removed entry that still points here is detached.
 */
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel.DataAnnotations;
using System.Data.Entity.Core.Objects.DataClasses;

namespace QuaneRex.DAL
{
    /// <summary>
    /// No Metadata Documentation available.
    /// </summary>
    public class ActivityLogType
    {
        #region Primitive Properties
    
        public virtual int Id
        {
            get;
            set;
        }
    
        public virtual string SystemKeyword
        {
            get;
            set;
        }
    
        public virtual string Name
        {
            get;
            set;
        }
    
        public virtual bool Enabled
        {
            get;
            set;
        }

        #endregion

        #region Navigation Properties
    
        /// <summary>
        /// The getter creates a FixupCollection on first read, so it never returns null unless null
        /// was assigned through the setter. The setter moves the change handler from the old
        /// collection to the new one.
        /// </summary>
        public virtual ICollection<ActivityLog> ActivityLogs
        {
            get
            {
                if (_activityLogs == null)
                {
                    var newCollection = new FixupCollection<ActivityLog>();
                    newCollection.CollectionChanged += FixupActivityLogs;
                    _activityLogs = newCollection;
                }
                return _activityLogs;
            }
            set
            {
                // Assigning the same instance again is ignored, so the handler is never subscribed
                // twice.
                if (!ReferenceEquals(_activityLogs, value))
                {
                    var previousValue = _activityLogs as FixupCollection<ActivityLog>;
                    if (previousValue != null)
                    {
                        // Unhooking the old collection stops later edits to it from changing
                        // entries' type references.
                        previousValue.CollectionChanged -= FixupActivityLogs;
                    }
                    _activityLogs = value;
                    // A plain ICollection that is not a FixupCollection is stored but not watched,
                    // so adding to it sets no back-reference.
                    var newValue = value as FixupCollection<ActivityLog>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupActivityLogs;
                    }
                }
            }
        }
        private ICollection<ActivityLog> _activityLogs;

        #endregion

        #region Association Fixup

        private void FixupActivityLogs(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (ActivityLog item in e.NewItems)
                {
                    item.ActivityLogType = this;
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (ActivityLog item in e.OldItems)
                {
                    // Only entries still pointing at this type are cleared, so an entry already
                    // moved to another type keeps that link.
                    if (ReferenceEquals(item.ActivityLogType, this))
                    {
                        item.ActivityLogType = null;
                    }
                }
            }        }

        #endregion
    }
}
