/*
 * Reads and deletes the saved grid layouts of the bulk-edit screen (table QuaneRexBulkEdit): the
 * layout names of a screen, the columns of one layout in their order, and a whole layout.
 */
using System.Collections.Generic;
using System.Linq;

namespace QuaneRex.DAL
{
    public class svcBulkEdit
    {
        private nopEntities en = new nopEntities();

        /// <summary>
        /// The columns of one layout, in the order they take in the grid.
        /// </summary>
        public List<QuaneRexBulkEdit> GetBulkEditByScreenNameLayoutName(string screenName, string layoutName)
        {
            return (from z in en.QuaneRexBulkEdits
                    where z.ScreenName == screenName && z.LayoutName == layoutName
                    orderby z.CoPosition
                    select z).ToList();
        }

        /// <summary>
        /// The names of the layouts saved for a screen, each once, in name order.
        /// </summary>
        public List<string> GetBulkEditLayoutsByScreenName(string screenName)
        {
            return (from z in en.QuaneRexBulkEdits
                    where z.ScreenName == screenName
                    select z.LayoutName).Distinct().OrderBy(z => z).ToList();
        }

        /// <summary>
        /// Deletes every column row of one layout.
        /// </summary>
        public void DeleteByScreenNameLayoutName(string screenName, string layoutName)
        {
            var rows = (from z in en.QuaneRexBulkEdits
                        where z.ScreenName == screenName && z.LayoutName == layoutName
                        select z).ToList();
            foreach (var row in rows)
            {
                en.QuaneRexBulkEdits.DeleteObject(row);
            }
            en.SaveChanges();
        }
    }
}
