// Stand-in for the Telerik grid exporters (Telerik.WinControls.UI.Export.ExportToExcelML, Telerik.Data.RadGridViewExcelExporter): both write the grid as an Excel XML (SpreadsheetML) workbook.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Xml;
using Telerik.WinControls.UI;

namespace Telerik.WinControls.UI.Export
{
    public enum SummariesOption { ExportAll, DoNotExport }

    public enum ExcelMaxRows { _65536, _1048576 }

    public class ExportToExcelML
    {
        private readonly RadGridView grid;

        public ExportToExcelML(RadGridView grid) { this.grid = grid; }

        public string SheetName { get; set; }
        public SummariesOption SummariesExportOption { get; set; }   // the grids have no summary rows
        public ExcelMaxRows SheetMaxRows { get; set; }
        public bool ExportVisualSettings { get; set; }               // cell styles are not written

        public void RunExport(string fileName)
        {
            int maxRows = SheetMaxRows == ExcelMaxRows._65536 ? 65536 : 1048576;
            ExcelXmlWriter.Write(grid, fileName, SheetName, maxRows);
        }
    }

    // Writes the visible columns and rows of a grid's master level, a header row first on each sheet.
    internal static class ExcelXmlWriter
    {
        private const string Ss = "urn:schemas-microsoft-com:office:spreadsheet";

        internal static void Write(RadGridView grid, string fileName, string sheetName, int maxRows)
        {
            var columns = new List<GridViewDataColumn>();
            foreach (var c in grid.Columns) if (c.IsVisible) columns.Add(c);
            var rows = new List<GridViewRowInfo>();
            foreach (var r in grid.Rows) if (r.IsVisible) rows.Add(r);
            if (string.IsNullOrEmpty(sheetName)) sheetName = "Sheet";

            var settings = new XmlWriterSettings { Indent = true };
            using (var w = XmlWriter.Create(fileName, settings))
            {
                w.WriteStartDocument();
                w.WriteProcessingInstruction("mso-application", "progid=\"Excel.Sheet\"");
                w.WriteStartElement("Workbook", Ss);
                w.WriteAttributeString("xmlns", "ss", null, Ss);
                int perSheet = Math.Max(1, maxRows - 1);
                int sheet = 0;
                int start = 0;
                do
                {
                    w.WriteStartElement("Worksheet", Ss);
                    w.WriteAttributeString("Name", Ss, sheet == 0 ? sheetName : sheetName + " (" + (sheet + 1) + ")");
                    w.WriteStartElement("Table", Ss);
                    w.WriteStartElement("Row", Ss);
                    foreach (var c in columns) Cell(w, c.HeaderText);
                    w.WriteEndElement();
                    for (int i = start; i < rows.Count && i < start + perSheet; i++)
                    {
                        w.WriteStartElement("Row", Ss);
                        foreach (var c in columns) Cell(w, rows[i].Cells[c.Index].Value);
                        w.WriteEndElement();
                    }
                    w.WriteEndElement();
                    w.WriteEndElement();
                    start += perSheet;
                    sheet++;
                } while (start < rows.Count);
                w.WriteEndElement();
                w.WriteEndDocument();
            }
        }

        private static void Cell(XmlWriter w, object value)
        {
            w.WriteStartElement("Cell", Ss);
            if (value != null && !(value is DBNull))
            {
                string type, text;
                if (value is bool) { type = "Boolean"; text = (bool)value ? "1" : "0"; }
                else if (value is DateTime) { type = "DateTime"; text = ((DateTime)value).ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture); }
                else if (value is sbyte || value is byte || value is short || value is ushort || value is int || value is uint ||
                         value is long || value is ulong || value is float || value is double || value is decimal)
                { type = "Number"; text = Convert.ToString(value, CultureInfo.InvariantCulture); }
                else { type = "String"; text = Convert.ToString(value, CultureInfo.CurrentCulture); }
                w.WriteStartElement("Data", Ss);
                w.WriteAttributeString("Type", Ss, type);
                w.WriteString(text);
                w.WriteEndElement();
            }
            w.WriteEndElement();
        }
    }
}

namespace Telerik.Data
{
    public class RadGridViewExcelExporter
    {
        /// <summary>
        /// Writes at most 65536 rows per sheet, that is 65535 data rows after the header. It
        /// reports no progress, where the Telerik exporter raises progress events;
        /// ProgressEventArgs is defined but never raised here.
        /// </summary>
        public void Export(RadGridView grid, string fileName, string sheetName)
        {
            Telerik.WinControls.UI.Export.ExcelXmlWriter.Write(grid, fileName, sheetName, 65536);
        }
    }

    public class ProgressEventArgs : EventArgs
    {
        internal ProgressEventArgs(int progressValue) { ProgressValue = progressValue; }
        public int ProgressValue { get; private set; }
    }
}
