/*
 * Represents one product-to-category mapping row with its two foreign keys and the Category and
 * Product objects they refer to. Assigning either reference runs a fixup that removes this row
 * from the previous object's Product_Category_Mapping collection, adds it to the new object's, and
 * copies that object's Id into the matching key. Writing a key that differs from the loaded
 * object's Id drops that reference instead.
 */
using System;
using System.Collections.Generic;

namespace QuaneRex.DAL
{
    public partial class Product_Category_Mapping
    {
        #region Fields

        private int _productId;        
        private int _categoryId;                
        private Category _category;
        private Product _product;

        #endregion
        #region Properties
        public virtual int Id { get; set; }
        public virtual int ProductId
        {
            get { return _productId; }
            set
            {
                if (_productId != value)
                {
                    // Example: with Product.Id 12, setting ProductId to 15 sets Product to null,
                    // which also removes this row from that product's mapping collection, then
                    // stores 15.
                    if (Product != null && Product.Id != value)
                    {
                        Product = null;
                    }
                    _productId = value;
                }
            }
        }
        public virtual int CategoryId
        {
            get { return _categoryId; }
            set
            {
                if (_categoryId != value)
                {
                    // Comparing with the loaded Category first lets FixupCategory write CategoryId
                    // without losing the reference, since the Ids then match.
                    if (Category != null && Category.Id != value)
                    {
                        Category = null;
                    }
                    _categoryId = value;
                }
            }
        }
        public virtual bool IsFeaturedProduct { get; set; }
        public virtual int DisplayOrder { get; set; }

        #endregion
        #region Navigation Properties
        public virtual Category Category
        {
            get
            {
                return _category;
            }
            set
            {
                // Skipping identical assignments keeps the mutual updates between this row and the
                // category's collection from repeating.
                if (!ReferenceEquals(_category, value))
                {
                    var previousValue = _category;
                    _category = value;
                    FixupCategory(previousValue);
                }
            }
        }
        public virtual Product Product
        {
            get
            {
                return _product;
            }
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


        #region Association Fixup

        private void FixupCategory(Category previousValue)
        {
            if (previousValue != null && previousValue.Product_Category_Mapping.Contains(this))
            {
                previousValue.Product_Category_Mapping.Remove(this);
            }

            if (Category != null)
            {
                // Contains prevents a second entry when the category's collection already holds
                // this row.
                if (!Category.Product_Category_Mapping.Contains(this))
                {
                    Category.Product_Category_Mapping.Add(this);
                }
                if (CategoryId != Category.Id)
                {
                    CategoryId = Category.Id;
                }
            }
        }

        private void FixupProduct(Product previousValue)
        {
            if (previousValue != null && previousValue.Product_Category_Mapping.Contains(this))
            {
                previousValue.Product_Category_Mapping.Remove(this);
            }

            if (Product != null)
            {
                if (!Product.Product_Category_Mapping.Contains(this))
                {
                    Product.Product_Category_Mapping.Add(this);
                }
                // Only a differing key is written, and it goes through the ProductId setter, where
                // the matching Ids keep Product attached.
                if (ProductId != Product.Id)
                {
                    ProductId = Product.Id;
                }
            }
        }

        #endregion
        #endregion
    }
}
