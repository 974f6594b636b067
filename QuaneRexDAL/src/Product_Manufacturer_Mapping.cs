/*
 * Holds one link between a product and a manufacturer, with a featured flag and display order, and
 * keeps both ends consistent. Each end has a key property and a reference property. Setting a
 * reference stores it, then its Fixup method moves this mapping between the ends'
 * Product_Manufacturer_Mapping collections and copies the end's Id into the key. Changing a key
 * drops a reference whose Id no longer matches. The two ends are handled independently.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class Product_Manufacturer_Mapping
    {
        private int _productId;
        private int _manufacturerId;
        private Manufacturer _manufacturer;
        private Product _product;
    
        public virtual int Id { get; set; }
        /// <summary>
        /// Example: with a Product of Id 5 loaded, setting ProductId to 6 sets Product to null,
        /// which removes this mapping from that product's collection, and then stores 6.
        /// </summary>
        public virtual int ProductId
        {
            get { return _productId; }
            set
            {
                if (_productId != value)
                {
                    if (Product != null && Product.Id != value)
                    {
                        Product = null;
                    }
                    _productId = value;
                }
            }
        }
        public virtual int ManufacturerId
        {
            get { return _manufacturerId; }
            set
            {
                if (_manufacturerId != value)
                {
                    if (Manufacturer != null && Manufacturer.Id != value)
                    {
                        Manufacturer = null;
                    }
                    _manufacturerId = value;
                }
            }
        }
        public virtual bool IsFeaturedProduct { get; set; }
        public virtual int DisplayOrder { get; set; }
    
        public virtual Manufacturer Manufacturer
        {
            get { return _manufacturer; }
            set
            {
                if (!ReferenceEquals(_manufacturer, value))
                {
                    var previousValue = _manufacturer;
                    _manufacturer = value;
                    FixupManufacturer(previousValue);
                }
            }
        }
        public virtual Product Product
        {
            get { return _product; }
            set
            {
                if (!ReferenceEquals(_product, value))
                {
                    var previousValue = _product;
                    _product = value;
                    FixupProduct(previousValue);
                }
            }
        }
    
        /// <summary>
        /// Adds to the new manufacturer's collection only if absent, so repeated fixups never
        /// duplicate the mapping. The key is written after _manufacturer is set, so its setter
        /// keeps the reference.
        /// </summary>
        private void FixupManufacturer(Manufacturer previousValue)
        {
            if (previousValue != null && previousValue.Product_Manufacturer_Mapping.Contains(this))
            {
                previousValue.Product_Manufacturer_Mapping.Remove(this);
            }
    
            if (Manufacturer != null)
            {
                if (!Manufacturer.Product_Manufacturer_Mapping.Contains(this))
                {
                    Manufacturer.Product_Manufacturer_Mapping.Add(this);
                }
                if (ManufacturerId != Manufacturer.Id)
                {
                    ManufacturerId = Manufacturer.Id;
                }
            }
        }
    
        /// <summary>
        /// Mirrors the manufacturer fixup for the product end. Setting Product to null removes the
        /// mapping from the old product's collection but leaves ProductId as it was.
        /// </summary>
        private void FixupProduct(Product previousValue)
        {
            if (previousValue != null && previousValue.Product_Manufacturer_Mapping.Contains(this))
            {
                previousValue.Product_Manufacturer_Mapping.Remove(this);
            }
    
            if (Product != null)
            {
                if (!Product.Product_Manufacturer_Mapping.Contains(this))
                {
                    Product.Product_Manufacturer_Mapping.Add(this);
                }
                if (ProductId != Product.Id)
                {
                    ProductId = Product.Id;
                }
            }
        }
    }
}
