/*
 * Holds a LocaleValue together with EntityId, LocaleKeyGroup and LocaleKey for one language, and
 * keeps the Language link in step with LanguageId and with the language's LocalizedProperties
 * collection. Assigning Language moves this record from the old language's collection to the new
 * one and copies the language's Id. Assigning a LanguageId that differs from the linked language's
 * Id drops the link.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public class LocalizedProperty
    {
        private int _languageId;

        #region Primitive Properties
    
        public virtual int Id
        {
            get;
            set;
        }
    
        public virtual int EntityId
        {
            get;
            set;
        }
    
        public virtual int LanguageId
        {
            get { return _languageId; }
            set
            {
                if (_languageId != value)
                {
                    // A mismatched key would leave Language and LanguageId naming different
                    // languages, so the object link gives way to the new key value.
                    if (Language != null && Language.Id != value)
                    {
                        Language = null;
                    }
                    _languageId = value;
                }
            }
        }
    
        public virtual string LocaleKeyGroup
        {
            get;
            set;
        }
    
        public virtual string LocaleKey
        {
            get;
            set;
        }
    
        public virtual string LocaleValue
        {
            get;
            set;
        }

        #endregion

        #region Navigation Properties

        private Language _language;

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

        #endregion

        #region Association Fixup
    
        private void FixupLanguage(Language previousValue)
        {
            if (previousValue != null && previousValue.LocalizedProperties.Contains(this))
            {
                previousValue.LocalizedProperties.Remove(this);
            }
    
            if (Language != null)
            {
                if (!Language.LocalizedProperties.Contains(this))
                {
                    Language.LocalizedProperties.Add(this);
                }
    
                // This runs after the field is set, so the LanguageId setter finds Language.Id
                // equal to the value and does not drop the link just made.
                if (LanguageId != Language.Id)
                {
                    LanguageId = Language.Id;
                }
            }
        }

        #endregion
    }
}
