// Stands in for SQL Server Compact's System.Data.SqlServerCe provider, handing on to SQLite through Mono.Data.Sqlite.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.IO;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public enum ResultSetOptions
    {
        None = 0,
        Updatable = 1,
        Scrollable = 2,
        Sensitive = 4,
        Insensitive = 8
    }

    /// <summary>Raised for every database error, as SQL Server Compact does.</summary>
    public class SqlCeException : DbException
    {
        public SqlCeException(string message, Exception inner) : base(message, inner) { }
    }

    /// <summary>
    /// A connection to the database file named by "Data Source" (or "DataSource"). A Password is
    /// accepted and not used. When the file is missing and the same path plus ".sql" exists, the
    /// database is created from that script on the first Open.
    /// </summary>
    public class SqlCeConnection : IDisposable
    {
        private SqliteConnection inner;
        private string connectionString;

        public SqlCeConnection() { }

        public SqlCeConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public string ConnectionString
        {
            get { return connectionString; }
            set { connectionString = value; }
        }

        public ConnectionState State
        {
            get { return inner == null ? ConnectionState.Closed : inner.State; }
        }

        internal SqliteConnection Inner
        {
            get { return inner; }
        }

        /// <summary>The database file from the connection string, with Windows separators turned into this system's.</summary>
        public string DataSource
        {
            get
            {
                var builder = new DbConnectionStringBuilder();
                builder.ConnectionString = connectionString ?? "";
                object value;
                if (!builder.TryGetValue("Data Source", out value) && !builder.TryGetValue("DataSource", out value))
                    return "";
                string path = Convert.ToString(value);
                if (Path.DirectorySeparatorChar != '\\') path = path.Replace('\\', Path.DirectorySeparatorChar);
                return path;
            }
        }

        public void Open()
        {
            if (State == ConnectionState.Open) return;
            string file = DataSource;
            bool create = false;
            try
            {
                string script = file + ".sql";
                if (!File.Exists(file))
                {
                    if (!File.Exists(script))
                        throw new FileNotFoundException("The database file cannot be found. Check the path to the database.", file);
                    create = true;
                }
                // Every statement and script runs on SQLite, so SQL that is valid only in SQL
                // Server Compact's own dialect fails here with a SqlCeException.
                inner = new SqliteConnection("Data Source=" + file + ";Version=3;");
                inner.Open();
                if (create) RunScript(script);
            }
            catch (SqlCeException)
            {
                Close();
                throw;
            }
            catch (Exception ex)
            {
                Close();
                // A script that fails leaves no half-made database, so the next Open runs it again.
                if (create && File.Exists(file)) File.Delete(file);
                throw new SqlCeException(ex.Message, ex);
            }
        }

        private void RunScript(string script)
        {
            string sql = File.ReadAllText(script);
            using (var tx = inner.BeginTransaction())
            using (var cmd = inner.CreateCommand())
            {
                cmd.Transaction = tx;
                cmd.CommandText = sql;
                cmd.ExecuteNonQuery();
                tx.Commit();
            }
        }

        public void Close()
        {
            if (inner != null)
            {
                inner.Close();
                inner.Dispose();
                inner = null;
            }
        }

        public void Dispose()
        {
            Close();
        }
    }

    public class SqlCeParameter
    {
        public SqlCeParameter(string parameterName, object value)
        {
            ParameterName = parameterName;
            Value = value;
        }

        public string ParameterName { get; set; }
        public object Value { get; set; }
    }

    public class SqlCeParameterCollection : List<SqlCeParameter>
    {
        public SqlCeParameter AddWithValue(string parameterName, object value)
        {
            var p = new SqlCeParameter(parameterName, value);
            Add(p);
            return p;
        }
    }

    public class SqlCeCommand : IDisposable
    {
        private readonly SqlCeParameterCollection parameters = new SqlCeParameterCollection();

        public SqlCeCommand() { CommandType = CommandType.Text; }

        public SqlCeCommand(string commandText, SqlCeConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
            CommandType = CommandType.Text;
        }

        public string CommandText { get; set; }
        public SqlCeConnection Connection { get; set; }
        public CommandType CommandType { get; set; }

        public SqlCeParameterCollection Parameters
        {
            get { return parameters; }
        }

        private SqliteCommand Build()
        {
            if (Connection == null || Connection.Inner == null)
                throw new InvalidOperationException("The connection is not open.");
            var cmd = Connection.Inner.CreateCommand();
            // CommandType is stored but not used, so the text always runs as SQL. SQL Server
            // Compact instead treats the text of a TableDirect command as a table name.
            cmd.CommandText = CommandText;
            foreach (var p in parameters)
                cmd.Parameters.AddWithValue(p.ParameterName, p.Value ?? DBNull.Value);
            return cmd;
        }

        public int ExecuteNonQuery()
        {
            try
            {
                using (var cmd = Build()) return cmd.ExecuteNonQuery();
            }
            catch (SqliteException ex)
            {
                throw new SqlCeException(ex.Message, ex);
            }
        }

        /// <summary>Runs the query and keeps all its rows, so the result set can move back to its first row.</summary>
        public SqlCeResultSet ExecuteResultSet(ResultSetOptions options)
        {
            // The options are ignored. All rows are read into memory at once and cannot be updated
            // through the result set, whereas SQL Server Compact can return an updatable,
            // scrollable or sensitive result set when the options ask for one.
            try
            {
                using (var cmd = Build())
                using (var reader = cmd.ExecuteReader())
                {
                    var names = new string[reader.FieldCount];
                    for (int i = 0; i < names.Length; i++) names[i] = reader.GetName(i);
                    var rows = new List<object[]>();
                    while (reader.Read())
                    {
                        var row = new object[names.Length];
                        reader.GetValues(row);
                        rows.Add(row);
                    }
                    return new SqlCeResultSet(names, rows);
                }
            }
            catch (SqliteException ex)
            {
                throw new SqlCeException(ex.Message, ex);
            }
        }

        public void Dispose() { }
    }

    /// <summary>
    /// The rows of one query. It starts before the first row; ReadFirst moves to the first row and
    /// Read to the next one.
    /// </summary>
    public class SqlCeResultSet : IDisposable
    {
        private readonly string[] names;
        private readonly List<object[]> rows;
        private int position = -1;

        internal SqlCeResultSet(string[] names, List<object[]> rows)
        {
            this.names = names;
            this.rows = rows;
        }

        public bool HasRows
        {
            get { return rows.Count > 0; }
        }

        public int FieldCount
        {
            get { return names.Length; }
        }

        public bool ReadFirst()
        {
            position = 0;
            return rows.Count > 0;
        }

        public bool Read()
        {
            if (position < rows.Count) position++;
            return position < rows.Count;
        }

        public int GetOrdinal(string name)
        {
            for (int i = 0; i < names.Length; i++)
                if (string.Equals(names[i], name, StringComparison.OrdinalIgnoreCase)) return i;
            throw new IndexOutOfRangeException(name);
        }

        public object GetValue(int ordinal)
        {
            if (position < 0 || position >= rows.Count)
                throw new InvalidOperationException("No data exists for the row/column.");
            return rows[position][ordinal];
        }

        public object this[string name]
        {
            get { return GetValue(GetOrdinal(name)); }
        }

        public void Close() { }

        public void Dispose() { }
    }
}
