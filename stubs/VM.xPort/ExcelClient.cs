// Stands in for VM.xPort's ExcelClient (reads Excel sheets by name like a data provider), handing on to the ExcelDataReader package.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.IO;
using ExcelDataReaderLib = ExcelDataReader;

namespace VM.xPort.ExcelClient
{
    /// <summary>
    /// A workbook named by "Data Source=file;Format=xls|xlsx;HDR=True|False;". Open reads every sheet
    /// of the .xls or .xlsx file; with HDR=True the first row of a sheet gives the column names,
    /// otherwise the columns are F1, F2, ...
    /// </summary>
    public class ExcelConnection : IDisposable
    {
        private Dictionary<string, ExcelSheet> sheets;

        public ExcelConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public string ConnectionString { get; set; }

        public ConnectionState State
        {
            get { return sheets == null ? ConnectionState.Closed : ConnectionState.Open; }
        }

        private string Setting(string key, string fallback)
        {
            var builder = new DbConnectionStringBuilder();
            builder.ConnectionString = ConnectionString ?? "";
            object value;
            return builder.TryGetValue(key, out value) ? Convert.ToString(value) : fallback;
        }

        public string DataSource
        {
            get { return Setting("Data Source", ""); }
        }

        public bool HasHeader
        {
            get
            {
                bool hdr;
                return !bool.TryParse(Setting("HDR", "True"), out hdr) || hdr;
            }
        }

        public void Open()
        {
            if (sheets != null) return;
            string file = DataSource;
            var loaded = new Dictionary<string, ExcelSheet>(StringComparer.OrdinalIgnoreCase);
            using (var stream = File.Open(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            using (var reader = ExcelDataReaderLib.ExcelReaderFactory.CreateReader(stream))
            {
                do
                {
                    var rows = new List<object[]>();
                    while (reader.Read())
                    {
                        var row = new object[reader.FieldCount];
                        for (int i = 0; i < row.Length; i++)
                            row[i] = reader.GetValue(i) ?? DBNull.Value;
                        rows.Add(row);
                    }
                    var sheet = new ExcelSheet(rows, HasHeader);
                    if (!loaded.ContainsKey(reader.Name)) loaded.Add(reader.Name, sheet);
                } while (reader.NextResult());
            }
            sheets = loaded;
        }

        internal ExcelSheet GetSheet(string name)
        {
            if (sheets == null) throw new InvalidOperationException("The connection is not open.");
            string key = (name ?? "").Trim().TrimStart('[').TrimEnd(']').TrimEnd('$');
            ExcelSheet sheet;
            if (!sheets.TryGetValue(key, out sheet))
                throw new ArgumentException("The sheet '" + key + "' was not found in " + Path.GetFileName(DataSource) + ".");
            return sheet;
        }

        public void Close()
        {
            sheets = null;
        }

        public void Dispose()
        {
            Close();
        }
    }

    /// <summary>One sheet's column names and data rows (blank rows after the last filled row are left out).</summary>
    internal class ExcelSheet
    {
        public readonly string[] Columns;
        public readonly List<object[]> Rows;

        public ExcelSheet(List<object[]> raw, bool hasHeader)
        {
            int width = 0;
            foreach (var r in raw) width = Math.Max(width, r.Length);
            int last = raw.Count - 1;
            while (last >= 0 && IsBlank(raw[last])) last--;

            int first = 0;
            Columns = new string[width];
            var used = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            for (int i = 0; i < width; i++)
            {
                string name = null;
                if (hasHeader && raw.Count > 0 && i < raw[0].Length && !(raw[0][i] is DBNull))
                    name = Convert.ToString(raw[0][i]).Trim();
                if (string.IsNullOrEmpty(name)) name = "F" + (i + 1);
                string unique = name;
                for (int n = 1; used.Contains(unique); n++) unique = name + n;
                used.Add(unique);
                Columns[i] = unique;
            }
            if (hasHeader) first = 1;

            Rows = new List<object[]>();
            for (int r = first; r <= last; r++)
            {
                var row = new object[width];
                for (int i = 0; i < width; i++)
                    row[i] = i < raw[r].Length ? raw[r][i] : DBNull.Value;
                Rows.Add(row);
            }
        }

        private static bool IsBlank(object[] row)
        {
            foreach (var v in row)
                if (!(v is DBNull) && !(v is string && ((string)v).Length == 0)) return false;
            return true;
        }

        public int Ordinal(string name)
        {
            for (int i = 0; i < Columns.Length; i++)
                if (string.Equals(Columns[i], name, StringComparison.OrdinalIgnoreCase)) return i;
            return -1;
        }
    }

    /// <summary>The command text is the name of the sheet to read.</summary>
    public class ExcelCommand : IDisposable
    {
        public ExcelCommand(string commandText, ExcelConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
        }

        public string CommandText { get; set; }
        public ExcelConnection Connection { get; set; }

        public ExcelDataReader ExecuteReader()
        {
            return new ExcelDataReader(Connection.GetSheet(CommandText), null);
        }

        /// <summary>A reader over the sheet; with CommandBehavior.CloseConnection closing it closes the connection.</summary>
        public ExcelDataPicker ExecutePicker(CommandBehavior behavior)
        {
            var owner = (behavior & CommandBehavior.CloseConnection) != 0 ? Connection : null;
            return new ExcelDataPicker(Connection.GetSheet(CommandText), owner);
        }

        public void Dispose() { }
    }

    /// <summary>Forward-only reader over one sheet; empty cells read as DBNull, an unknown column name throws.</summary>
    public class ExcelDataReader : IDisposable
    {
        private readonly ExcelSheet sheet;
        private readonly ExcelConnection closeWith;
        private int position = -1;
        private bool closed;

        internal ExcelDataReader(ExcelSheet sheet, ExcelConnection closeWith)
        {
            this.sheet = sheet;
            this.closeWith = closeWith;
        }

        public bool HasRows
        {
            get { return sheet.Rows.Count > 0; }
        }

        public int FieldCount
        {
            get { return sheet.Columns.Length; }
        }

        public bool IsClosed
        {
            get { return closed; }
        }

        public bool Read()
        {
            if (closed) throw new InvalidOperationException("The reader is closed.");
            if (position < sheet.Rows.Count) position++;
            return position < sheet.Rows.Count;
        }

        public string GetName(int ordinal)
        {
            return sheet.Columns[ordinal];
        }

        public int GetOrdinal(string name)
        {
            int i = sheet.Ordinal(name);
            if (i < 0) throw new IndexOutOfRangeException("Column '" + name + "' does not belong to the sheet.");
            return i;
        }

        public object GetValue(int ordinal)
        {
            if (position < 0 || position >= sheet.Rows.Count)
                throw new InvalidOperationException("No current row.");
            return sheet.Rows[position][ordinal];
        }

        public object this[string name]
        {
            get { return GetValue(GetOrdinal(name)); }
        }

        public object this[int ordinal]
        {
            get { return GetValue(ordinal); }
        }

        public void Close()
        {
            closed = true;
            if (closeWith != null) closeWith.Close();
        }

        public void Dispose()
        {
            Close();
        }
    }

    public class ExcelDataPicker : ExcelDataReader
    {
        internal ExcelDataPicker(ExcelSheet sheet, ExcelConnection closeWith) : base(sheet, closeWith) { }
    }

    /// <summary>Fills a DataTable with the command's sheet: one column per sheet column, one row per data row.</summary>
    public class ExcelDataAdapter : IDisposable
    {
        public ExcelDataAdapter(ExcelCommand selectCommand)
        {
            SelectCommand = selectCommand;
        }

        public ExcelCommand SelectCommand { get; set; }

        public int Fill(DataTable dataTable)
        {
            var sheet = SelectCommand.Connection.GetSheet(SelectCommand.CommandText);
            var map = new int[sheet.Columns.Length];
            for (int i = 0; i < sheet.Columns.Length; i++)
            {
                string name = sheet.Columns[i];
                if (!dataTable.Columns.Contains(name)) dataTable.Columns.Add(name, typeof(object));
                map[i] = dataTable.Columns.IndexOf(name);
            }
            dataTable.BeginLoadData();
            foreach (var r in sheet.Rows)
            {
                var row = dataTable.NewRow();
                for (int i = 0; i < map.Length; i++) row[map[i]] = r[i];
                dataTable.Rows.Add(row);
            }
            dataTable.EndLoadData();
            return sheet.Rows.Count;
        }

        public void Dispose() { }
    }
}
