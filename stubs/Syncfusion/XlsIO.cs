// Stand-in for Syncfusion.XlsIO (ExcelEngine, IApplication, IWorkbook, IWorksheet, IRange): the members the library uses.
// A workbook is held in memory as one DataTable of cells per sheet; Workbooks.Open reads .xls/.xlsx/.csv with
// ExcelDataReader, IWorkbook.SaveAs writes .xlsx with ClosedXML.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using ExcelDataReader;

namespace Syncfusion.XlsIO
{
    public enum ExcelVersion { Excel97to2003, Excel2007, Excel2010, Excel2013, Excel2016, Xlsx }

    [Flags]
    public enum ExcelExportDataTableOptions { None = 0, ColumnNames = 1, ComputedFormulaValues = 2, DetectColumnTypes = 4 }

    public interface IApplication
    {
        ExcelVersion DefaultVersion { get; set; }
        IWorkbooks Workbooks { get; }
    }

    public interface IWorkbooks
    {
        IWorkbook Open(string fileName);
        IWorkbook Create(int sheets);
    }

    public interface IWorkbook
    {
        IWorksheets Worksheets { get; }
        void SaveAs(string fileName);
        void Close();
    }

    public interface IWorksheets : IEnumerable<IWorksheet>
    {
        int Count { get; }
        IWorksheet this[int index] { get; }
    }

    public interface IRange
    {
        int Row { get; }
        int Column { get; }
        int LastRow { get; }
        int LastColumn { get; }
    }

    public interface IWorksheet
    {
        string Name { get; set; }
        IRange UsedRange { get; }
        DataTable ExportDataTable(IRange range, ExcelExportDataTableOptions options);
        int ImportData(IEnumerable arrObject, int firstRow, int firstColumn, bool includeHeader);
    }

    public class ExcelEngine : IDisposable
    {
        public ExcelEngine() { Excel = new Application(); }
        public IApplication Excel { get; private set; }
        /// <summary>
        /// Dispose does nothing in this stub, whereas Syncfusion's ExcelEngine.Dispose releases the
        /// engine's resources.
        /// </summary>
        public void Dispose() { }

        private class Application : IApplication, IWorkbooks
        {
            public ExcelVersion DefaultVersion { get; set; } = ExcelVersion.Excel2016;
            public IWorkbooks Workbooks { get { return this; } }

            public IWorkbook Open(string fileName)
            {
                Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
                var book = new Workbook();
                using (var stream = File.Open(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                using (var reader = fileName.EndsWith(".csv", StringComparison.OrdinalIgnoreCase)
                    ? ExcelReaderFactory.CreateCsvReader(stream) : ExcelReaderFactory.CreateReader(stream))
                {
                    do
                    {
                        var sheet = new Worksheet { Name = reader.Name };
                        int r = 0;
                        while (reader.Read())
                        {
                            r++;
                            for (int c = 0; c < reader.FieldCount; c++)
                            {
                                var v = reader.GetValue(c);
                                if (v != null) sheet.Set(r, c + 1, v);
                            }
                        }
                        book.Sheets.Add(sheet);
                    } while (reader.NextResult());
                }
                return book;
            }

            public IWorkbook Create(int sheets)
            {
                var book = new Workbook();
                for (int i = 1; i <= Math.Max(1, sheets); i++) book.Sheets.Add(new Worksheet { Name = "Sheet" + i });
                return book;
            }
        }
    }

    internal class Workbook : IWorkbook, IWorksheets
    {
        public readonly List<Worksheet> Sheets = new List<Worksheet>();
        public IWorksheets Worksheets { get { return this; } }
        public int Count { get { return Sheets.Count; } }
        public IWorksheet this[int index] { get { return Sheets[index]; } }
        public IEnumerator<IWorksheet> GetEnumerator() { return Sheets.Cast<IWorksheet>().GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
        /// <summary>
        /// Close does nothing in this stub, whereas Syncfusion's Close closes the workbook.
        /// </summary>
        public void Close() { }

        /// <summary>
        /// This stub always writes an .xlsx file, whatever DefaultVersion or the file name say.
        /// Syncfusion saves in the workbook's version, for example .xls for Excel97to2003.
        /// </summary>
        public void SaveAs(string fileName)
        {
            using (var wb = new ClosedXML.Excel.XLWorkbook())
            {
                foreach (var s in Sheets)
                {
                    var ws = wb.Worksheets.Add(string.IsNullOrEmpty(s.Name) ? "Sheet" + (wb.Worksheets.Count + 1) : s.Name);
                    foreach (var cell in s.Cells)
                    {
                        var target = ws.Cell(cell.Key.Item1, cell.Key.Item2);
                        var v = cell.Value;
                        if (v is DateTime d) target.Value = d;
                        else if (v is bool b) target.Value = b;
                        else if (v is sbyte || v is byte || v is short || v is ushort || v is int || v is uint || v is long || v is ulong || v is float || v is double || v is decimal)
                            target.Value = Convert.ToDouble(v);
                        else target.Value = Convert.ToString(v);
                    }
                }
                wb.SaveAs(fileName);
            }
        }
    }

    internal class Range : IRange
    {
        public int Row { get; set; }
        public int Column { get; set; }
        public int LastRow { get; set; }
        public int LastColumn { get; set; }
    }

    internal class Worksheet : IWorksheet
    {
        public readonly SortedDictionary<Tuple<int, int>, object> Cells = new SortedDictionary<Tuple<int, int>, object>();
        public string Name { get; set; }

        public void Set(int row, int col, object value) { Cells[Tuple.Create(row, col)] = value; }

        public IRange UsedRange
        {
            get
            {
                if (Cells.Count == 0) return new Range { Row = 1, Column = 1, LastRow = 0, LastColumn = 0 };
                return new Range
                {
                    Row = Cells.Keys.Min(k => k.Item1), Column = Cells.Keys.Min(k => k.Item2),
                    LastRow = Cells.Keys.Max(k => k.Item1), LastColumn = Cells.Keys.Max(k => k.Item2)
                };
            }
        }

        /// <summary>
        /// Every column comes out typed as object, and DetectColumnTypes and ComputedFormulaValues
        /// are ignored here. Syncfusion types the columns from their data when DetectColumnTypes is
        /// set.
        /// </summary>
        public DataTable ExportDataTable(IRange range, ExcelExportDataTableOptions options)
        {
            var table = new DataTable(Name);
            int first = range.Row;
            bool names = (options & ExcelExportDataTableOptions.ColumnNames) != 0;
            for (int c = range.Column; c <= range.LastColumn; c++)
            {
                object h;
                string name = names && Cells.TryGetValue(Tuple.Create(first, c), out h) && h != null ? Convert.ToString(h) : "Column" + (c - range.Column + 1);
                while (table.Columns.Contains(name)) name += "_";
                table.Columns.Add(name, typeof(object));
            }
            for (int r = names ? first + 1 : first; r <= range.LastRow; r++)
            {
                var row = table.NewRow();
                for (int c = range.Column; c <= range.LastColumn; c++)
                {
                    object v;
                    row[c - range.Column] = Cells.TryGetValue(Tuple.Create(r, c), out v) && v != null ? v : DBNull.Value;
                }
                table.Rows.Add(row);
            }
            return table;
        }

        public int ImportData(IEnumerable arrObject, int firstRow, int firstColumn, bool includeHeader)
        {
            if (arrObject == null) return 0;
            int r = firstRow, count = 0;
            System.Reflection.PropertyInfo[] props = null;
            foreach (var item in arrObject)
            {
                if (item == null) continue;
                if (props == null)
                {
                    props = item.GetType().GetProperties().Where(p => p.CanRead && p.GetIndexParameters().Length == 0).ToArray();
                    if (includeHeader)
                    {
                        for (int i = 0; i < props.Length; i++) Set(r, firstColumn + i, props[i].Name);
                        r++;
                    }
                }
                for (int i = 0; i < props.Length; i++)
                {
                    var v = props[i].GetValue(item, null);
                    if (v != null) Set(r, firstColumn + i, v);
                }
                r++; count++;
            }
            return count;
        }
    }
}
