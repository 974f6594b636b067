/*
 * Stores one named text value for a language. The LanguageId key and the Language reference are
 * kept consistent with each other and with that language's LocaleStringResources collection.
 */
namespace QuaneRex.DAL
{
    
    using System;
    using System.Collections.Generic;
    
    public class LocaleStringResource
    {
        public virtual int Id { get; set; }
        /// <summary>
        /// If a loaded Language has a different Id, it is set to null before the new key is stored,
        /// so the reference never contradicts LanguageId.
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
        private int _languageId;
        public virtual string ResourceName { get; set; }
        public virtual string ResourceValue { get; set; }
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
        private Language _language;
    
        /// <summary>
        /// Moves this resource from the old language's LocaleStringResources to the new one's and
        /// copies Language.Id into LanguageId. Setting Language to null keeps the previous
        /// LanguageId.
        /// </summary>
        private void FixupLanguage(Language previousValue)
        {
            if (previousValue != null && previousValue.LocaleStringResources.Contains(this))
            {
                previousValue.LocaleStringResources.Remove(this);
            }
    
            if (Language != null)
            {
                if (!Language.LocaleStringResources.Contains(this))
                {
                    Language.LocaleStringResources.Add(this);
                }
                if (LanguageId != Language.Id)
                {
                    LanguageId = Language.Id;
                }
            }
        }
    }
}
