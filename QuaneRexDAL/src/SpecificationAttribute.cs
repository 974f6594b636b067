/*
 * Holds a specification attribute and its options, keeping each option's SpecificationAttribute
 * reference in line with its membership in SpecificationAttributeOptions. The collection is
 * created on first read as a FixupCollection whose CollectionChanged event calls
 * FixupSpecificationAttributeOptions, which points added options at this attribute and clears
 * removed ones that still point here.
 */
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class SpecificationAttribute
    {
        private ICollection<SpecificationAttributeOption> _specificationAttributeOptions;

        #region Properties
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        public virtual int DisplayOrder { get; set; }

        #endregion
        #region Navigation Properties
        public virtual ICollection<SpecificationAttributeOption> SpecificationAttributeOptions
        {
            get
            {
                if (_specificationAttributeOptions == null)
                {
                    var newCollection = new FixupCollection<SpecificationAttributeOption>();
                    newCollection.CollectionChanged += FixupSpecificationAttributeOptions;
                    _specificationAttributeOptions = newCollection;
                }
                return _specificationAttributeOptions;
            }
            set
            {
                // Replacing the collection moves the handler from the old FixupCollection to the
                // new one; options already inside the new collection are not re-pointed, and a
                // collection of another type gets no handler.
                if (!ReferenceEquals(_specificationAttributeOptions, value))
                {
                    var previousValue = _specificationAttributeOptions as FixupCollection<SpecificationAttributeOption>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupSpecificationAttributeOptions;
                    }
                    _specificationAttributeOptions = value;
                    var newValue = value as FixupCollection<SpecificationAttributeOption>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupSpecificationAttributeOptions;
                    }
                }
            }
        }


        #region Association Fixup

        private void FixupSpecificationAttributeOptions(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (SpecificationAttributeOption item in e.NewItems)
                {
                    // Assigned for every reported new item, even one that already points here.
                    item.SpecificationAttribute = this;
                }
            }

            if (e.OldItems != null)
            {
                foreach (SpecificationAttributeOption item in e.OldItems)
                {
                    // The check leaves an option alone if it was given a different attribute
                    // before its removal here was reported.
                    if (ReferenceEquals(item.SpecificationAttribute, this))
                    {
                        item.SpecificationAttribute = null;
                    }
                }
            }
        }

        #endregion
        #endregion
    }
}
