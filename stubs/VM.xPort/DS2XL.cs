// Stands in for VM.xPort's DS2XL (writes a DataTable to an Excel workbook), handing on to the DocumentFormat.OpenXml package.
using System;
using System.Data;
using System.Globalization;
using System.IO;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using DocumentFormat.OpenXml.Spreadsheet;

namespace VM.xPort
{
    public enum xpOutputFormat
    {
        XLSX
    }

    public class DS2XL
    {
        /// <summary>
        /// Writes the table to one sheet named after the table. With includeHeaders the first row holds
        /// the column names (so the file reads back with HDR=True); without overwrite an existing file
        /// is left alone and an IOException is thrown.
        /// </summary>
        public void Export(DataTable table, string fileName, xpOutputFormat format, bool includeHeaders, bool overwrite)
        {
            if (table == null) throw new ArgumentNullException("table");
            if (File.Exists(fileName))
            {
                if (!overwrite) throw new IOException("The file " + fileName + " already exists.");
                File.Delete(fileName);
            }

            using (var doc = SpreadsheetDocument.Create(fileName, SpreadsheetDocumentType.Workbook))
            {
                var workbookPart = doc.AddWorkbookPart();
                workbookPart.Workbook = new Workbook();
                var sheetPart = workbookPart.AddNewPart<WorksheetPart>();
                var data = new SheetData();
                sheetPart.Worksheet = new Worksheet(data);

                uint rowIndex = 1;
                if (includeHeaders)
                {
                    var header = new Row { RowIndex = rowIndex++ };
                    foreach (DataColumn col in table.Columns) header.Append(TextCell(col.ColumnName));
                    data.Append(header);
                }
                foreach (DataRow dr in table.Rows)
                {
                    if (dr.RowState == DataRowState.Deleted) continue;
                    var row = new Row { RowIndex = rowIndex++ };
                    foreach (DataColumn col in table.Columns) row.Append(ValueCell(dr[col]));
                    data.Append(row);
                }

                var sheets = workbookPart.Workbook.AppendChild(new Sheets());
                string name = string.IsNullOrEmpty(table.TableName) ? "Sheet1" : table.TableName;
                if (name.Length > 31) name = name.Substring(0, 31);
                sheets.Append(new Sheet { Id = workbookPart.GetIdOfPart(sheetPart), SheetId = 1U, Name = name });
                workbookPart.Workbook.Save();
            }
        }

        private static Cell TextCell(string text)
        {
            return new Cell
            {
                DataType = CellValues.InlineString,
                InlineString = new InlineString(new Text(text ?? "") { Space = SpaceProcessingModeValues.Preserve })
            };
        }

        private static Cell ValueCell(object value)
        {
            if (value == null || value is DBNull) return new Cell();
            if (value is bool)
                return new Cell { DataType = CellValues.Boolean, CellValue = new CellValue((bool)value ? "1" : "0") };
            if (value is byte || value is short || value is int || value is long || value is float || value is double || value is decimal)
                return new Cell { CellValue = new CellValue(Convert.ToString(value, CultureInfo.InvariantCulture)) };
            if (value is DateTime)
                return TextCell(((DateTime)value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture));
            return TextCell(Convert.ToString(value, CultureInfo.InvariantCulture));
        }
    }
}
