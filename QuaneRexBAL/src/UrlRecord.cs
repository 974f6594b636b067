/*
 * Gives an entity (a product, category or manufacturer) its search-engine name (slug) for one
 * language: the name is turned into a slug (lower case, letters, digits, '-' and '_', spaces as
 * '-'), made unique among the slugs of that entity name and language by a "-2", "-3", ... suffix,
 * and then written through the data layer's slug methods: the entity's record is updated when it
 * has one, else a new one is inserted. The slug is returned for the screen to show.
 */
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace QuaneRex.BAL
{
    public class UrlRecord
    {
        private QuaneRex.DAL.svcProduct svcProduct = new QuaneRex.DAL.svcProduct();

        public string InsertOrUpdateUrlRecord(int entityId, int languageId, string entityName, string name)
        {
            return InsertOrUpdateUrlRecord(entityId, languageId, entityName, name, "", true);
        }

        /// <summary>
        /// seName, when not empty, is used in place of name. When neither gives a slug, the slug
        /// is the entity id if ensureNotEmpty is true; otherwise nothing is written and "" comes
        /// back.
        /// </summary>
        public string InsertOrUpdateUrlRecord(int entityId, int languageId, string entityName, string name, string seName, bool ensureNotEmpty)
        {
            string slug = GetSeName(string.IsNullOrWhiteSpace(seName) ? name : seName);
            if (slug.Length == 0)
            {
                if (!ensureNotEmpty)
                    return slug;
                slug = entityId.ToString();
            }

            // A slug already held by another entity of this name and language gets the first
            // free numbered suffix.
            string unique = slug;
            int i = 2;
            while (svcProduct.GetSlugBy_EntName_Language_Slug(languageId, entityName, unique).Any(z => z.EntityId != entityId))
            {
                unique = slug + "-" + i;
                i++;
            }

            List<QuaneRex.DAL.UrlRecord> current = svcProduct.GetListByEntID_EntName_Language(entityId, languageId, entityName);
            if (current.Count == 0)
                svcProduct.InsertSlugByPidLang(entityId, languageId, entityName, unique);
            else if (current.Count > 1)
            {
                // The update below needs one record per entity and language.
                svcProduct.DeleteSlugByLang_EntId_EntName(entityId, languageId, entityName);
                svcProduct.InsertSlugByPidLang(entityId, languageId, entityName, unique);
            }
            else if (current[0].Slug != unique || !current[0].IsActive)
                svcProduct.UpdateSlugByEntID_EntName_Language(entityId, languageId, entityName, unique);
            return unique;
        }

        private static string GetSeName(string name)
        {
            if (name == null)
                return "";
            StringBuilder sb = new StringBuilder();
            foreach (char c in name.Trim().ToLowerInvariant())
            {
                if ((c >= 'a' && c <= 'z') || (c >= '0' && c <= '9') || c == '-' || c == '_')
                    sb.Append(c);
                else if (char.IsWhiteSpace(c))
                    sb.Append('-');
            }
            string result = sb.ToString();
            while (result.Contains("--"))
                result = result.Replace("--", "-");
            while (result.Contains("__"))
                result = result.Replace("__", "_");
            return result;
        }
    }
}
