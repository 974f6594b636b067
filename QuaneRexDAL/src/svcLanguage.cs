/*
 * Reads the store's languages and reads and writes the localized texts of an entity
 * (LocalizedProperty): one value per language, entity id, key group ("Product",
 * "ProductVariant", ...) and key ("Name", "ShortDescription", ...).
 */
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public class svcLanguage
    {
        private nopEntities en = new nopEntities();

        public List<Language> GetLanguagesAll()
        {
            return en.Languages.OrderBy(z => z.DisplayOrder).ThenBy(z => z.Name).ToList();
        }

        public List<Language> GetLanguagesByID(int languageId)
        {
            return en.Languages.Where(z => z.Id == languageId).ToList();
        }

        /// <summary>
        /// Every localized value of the entity in the key group for this language.
        /// </summary>
        public List<LocalizedProperty> GetLocalizedPropertiesForProductIDandLanguageID(int languageId, int entityId, string localeKeyGroup)
        {
            return en.LocalizedProperties.Where(z => z.LanguageId == languageId && z.EntityId == entityId && z.LocaleKeyGroup == localeKeyGroup).ToList();
        }

        /// <summary>
        /// The localized value(s) of one key of the entity for this language.
        /// </summary>
        public List<LocalizedProperty> GetLocalizedPropertiesForProductIDandLanguageIDandLocale(int languageId, int entityId, string localeKeyGroup, string localeKey)
        {
            return en.LocalizedProperties.Where(z => z.LanguageId == languageId && z.EntityId == entityId && z.LocaleKeyGroup == localeKeyGroup && z.LocaleKey == localeKey).ToList();
        }

        public void InsertLocaleProperty(int languageId, int entityId, string localeKeyGroup, string localeKey, string localeValue)
        {
            LocalizedProperty lp = new LocalizedProperty
            {
                LanguageId = languageId,
                EntityId = entityId,
                LocaleKeyGroup = localeKeyGroup,
                LocaleKey = localeKey,
                LocaleValue = localeValue
            };
            en.LocalizedProperties.AddObject(lp);
            en.SaveChanges();
        }

        /// <summary>
        /// Sets the value of every row of this key; a key with no row stays without one.
        /// </summary>
        public void UpdateLocaleProperty(int languageId, int entityId, string localeKeyGroup, string localeKey, string localeValue)
        {
            foreach (LocalizedProperty lp in GetLocalizedPropertiesForProductIDandLanguageIDandLocale(languageId, entityId, localeKeyGroup, localeKey))
            {
                lp.LocaleValue = localeValue;
            }
            en.SaveChanges();
        }
    }
}
