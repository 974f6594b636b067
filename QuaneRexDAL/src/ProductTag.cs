/*
 * Holds a product tag's name and count and keeps its Products collection symmetric with each
 * product's ProductTags collection. Products is created on first read with FixupProducts attached,
 * and assigning another FixupCollection moves the handler to it.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class ProductTag
    {
        private ICollection<Product> _products;
    
        public virtual int Id { get; set; }
        public virtual string Name { get; set; }
        /// <summary>
        /// Stored as set; adding or removing products does not change it.
        /// </summary>
        public virtual int ProductCount { get; set; }
    
        public virtual ICollection<Product> Products
        {
            get
            {
                if (_products == null)
                {
                    var newCollection = new FixupCollection<Product>();
                    newCollection.CollectionChanged += FixupProducts;
                    _products = newCollection;
                }
                return _products;
            }
            set
            {
                if (!ReferenceEquals(_products, value))
                {
                    var previousValue = _products as FixupCollection<Product>;
                    if (previousValue != null)
                    {
                        previousValue.CollectionChanged -= FixupProducts;
                    }
                    _products = value;
                    var newValue = value as FixupCollection<Product>;
                    if (newValue != null)
                    {
                        newValue.CollectionChanged += FixupProducts;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds this tag to each added product's ProductTags and removes it from each removed
        /// product's. It checks Contains first, so a tag appears at most once per product.
        /// Notifications with no item lists, such as a Reset, change nothing.
        /// </summary>
        private void FixupProducts(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs e)
        {
            if (e.NewItems != null)
            {
                foreach (Product item in e.NewItems)
                {
                    if (!item.ProductTags.Contains(this))
                    {
                        item.ProductTags.Add(this);
                    }
                }
            }
    
            if (e.OldItems != null)
            {
                foreach (Product item in e.OldItems)
                {
                    if (item.ProductTags.Contains(this))
                    {
                        item.ProductTags.Remove(this);
                    }
                }
            }
        }
    }
}
