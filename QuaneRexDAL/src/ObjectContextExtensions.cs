/*
 * Adds two extension methods on nopEntities that try to drop the context's cached or tracked
 * state. Both swallow every exception, so a failure leaves the context as it was and the caller is
 * never told. The others join the DbSet-style calls of the services to the context's ObjectSets.
 */
using System.Linq;
using System.Reflection;
using System.Data.Entity;
using System.Data.Entity.Infrastructure;
using System.Data.Entity.Core.Objects;


namespace QuaneRex.DAL
{
    internal static class ObjectContextExtensions
    {
        public static void ClearCache( this nopEntities context)
        {
            // Looks up a method named ClearCache on the context's runtime type, public or not; if
            // there is none, GetMethod returns null and the Invoke below throws, which the catch
            // hides.
            MethodInfo method = context.GetType().GetMethod(
                                  "ClearCache", BindingFlags.Instance |
                                  BindingFlags.NonPublic |
                                  BindingFlags.Public);
            try
            {
                method.Invoke(context, null);

            }
            catch
            {
            }
        }



        public static void ClearCacheEF6(this nopEntities context)
        {
            try
            {
                ObjectContext objectContext = ((IObjectContextAdapter)context).ObjectContext;
                // StoreWins tells the object context to overwrite its in-memory values with the
                // values from the database.
                objectContext.Refresh(RefreshMode.StoreWins,
                    objectContext.ObjectStateManager
                        .GetObjectStateEntries(EntityState.Modified | EntityState.Unchanged)
                        .Where(e => e.Entity != null)
                        .Select(e => e.Entity)
                        .ToList());
            }
            catch
            {
            }
        }

        // The services call the entity sets in DbSet form (Add, Remove, AsNoTracking); these hand
        // each call on to the ObjectSet that nopEntities holds.

        public static TEntity Add<TEntity>(this ObjectSet<TEntity> set, TEntity entity) where TEntity : class
        {
            set.AddObject(entity);
            return entity;
        }

        public static TEntity Remove<TEntity>(this ObjectSet<TEntity> set, TEntity entity) where TEntity : class
        {
            set.DeleteObject(entity);
            return entity;
        }

        /// <summary>
        /// A query over the set whose results the context does not track (MergeOption.NoTracking);
        /// the set itself keeps its own merge option.
        /// </summary>
        public static System.Linq.IQueryable<TEntity> AsNoTracking<TEntity>(this ObjectSet<TEntity> set) where TEntity : class
        {
            return System.Data.Entity.QueryableExtensions.AsNoTracking(set);
        }


    }


}
