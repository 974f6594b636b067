// Stands in for the fix that MySql.Data.Entity (the EF6 provider for MySQL/MariaDB, 6.9.5 being the
// newest served) lacks: it translates string.Contains/StartsWith/EndsWith with a variable argument
// into LIKE '%p__linq__0%', the parameter's name inside a literal, so such a search never matches.
// This interceptor turns that literal back into the parameter before the command runs.
using System.Data.Common;
using System.Data.Entity.Infrastructure.Interception;
using System.Text.RegularExpressions;

namespace MySqlLikeFix
{
    public class LikeParameterInterceptor : DbCommandInterceptor
    {
        private static readonly Regex LikeLiteral = new Regex(@"LIKE '(%?)(p__linq__\d+)(%?)'");

        private static void Fix(DbCommand command)
        {
            if (command.CommandText.IndexOf("p__linq__") < 0) return;
            command.CommandText = LikeLiteral.Replace(command.CommandText,
                m => "LIKE CONCAT('" + m.Groups[1].Value + "', @" + m.Groups[2].Value + ", '" + m.Groups[3].Value + "')");
        }

        public override void ReaderExecuting(DbCommand command, DbCommandInterceptionContext<DbDataReader> interceptionContext) { Fix(command); }
        public override void ScalarExecuting(DbCommand command, DbCommandInterceptionContext<object> interceptionContext) { Fix(command); }
        public override void NonQueryExecuting(DbCommand command, DbCommandInterceptionContext<int> interceptionContext) { Fix(command); }
    }
}
