// Stand-in for ComponentOne C1FlexGrid: the grid's file work (delimited text; .xls and .xlsx through NPOI) as RenleLor calls it.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;

namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid
    {
        // Without IncludeFixedCells, files hold only the scrollable cells and load into them.
        int FirstRow(FileFlags f) => (f & FileFlags.IncludeFixedCells) != 0 ? 0 : Math.Min(Rows.Fixed, Rows.Count);
        int FirstCol(FileFlags f) => (f & FileFlags.IncludeFixedCells) != 0 ? 0 : Math.Min(Cols.Fixed, Cols.Count);

        object FileValue(int r, int c, FileFlags f) => (f & FileFlags.AsDisplayed) != 0 ? CellText(r, c) : Rows.list[r].Data(c);

        public void SaveGrid(string fileName, FileFormatEnum format, FileFlags flags) => SaveGrid(fileName, format, flags, Encoding.UTF8);

        public void SaveGrid(string fileName, FileFormatEnum format, FileFlags flags, Encoding encoding)
        {
            char sep = format == FileFormatEnum.TextComma ? ',' : '\t';
            int c0 = FirstCol(flags);
            using (var w = new StreamWriter(fileName, false, encoding))
                for (int r = FirstRow(flags); r < Rows.Count; r++)
                    w.WriteLine(string.Join(sep.ToString(), Enumerable.Range(c0, Cols.Count - c0).Select(c =>
                    {
                        var s = Convert.ToString(FileValue(r, c, flags), CultureInfo.InvariantCulture) ?? "";
                        return s.IndexOfAny(new[] { sep, '"', '\r', '\n' }) < 0 ? s : "\"" + s.Replace("\"", "\"\"") + "\"";
                    })));
        }

        public void LoadGrid(string fileName, FileFormatEnum format, FileFlags flags) => LoadGrid(fileName, format, flags, Encoding.UTF8);

        public void LoadGrid(string fileName, FileFormatEnum format, FileFlags flags, Encoding encoding)
        {
            if (format == FileFormatEnum.Excel) { LoadExcel(fileName, flags); return; }
            string text = File.ReadAllText(fileName, encoding);
            char sep = format == FileFormatEnum.TextComma ? ',' : '\t';
            var rows = new List<IList<object>>();
            var row = new List<object>();
            var field = new StringBuilder();
            bool quoted = false;
            for (int i = 0; i < text.Length; i++)
            {
                char ch = text[i];
                if (quoted)
                {
                    if (ch != '"') field.Append(ch);
                    else if (i + 1 < text.Length && text[i + 1] == '"') { field.Append('"'); i++; }
                    else quoted = false;
                }
                else if (ch == '"' && field.Length == 0) quoted = true;
                else if (ch == sep) { row.Add(field.ToString()); field.Clear(); }
                else if (ch == '\r' || ch == '\n')
                {
                    if (ch == '\r' && i + 1 < text.Length && text[i + 1] == '\n') i++;
                    row.Add(field.ToString()); field.Clear();
                    rows.Add(row); row = new List<object>();
                }
                else field.Append(ch);
            }
            if (field.Length > 0 || row.Count > 0) { row.Add(field.ToString()); rows.Add(row); }
            Fill(rows, flags);
        }

        /// <summary>Reads the first sheet of an .xls or .xlsx file (the content decides which).</summary>
        public void LoadExcel(string fileName, FileFlags flags)
        {
            IWorkbook book;
            using (var fs = File.OpenRead(fileName)) book = WorkbookFactory.Create(fs);
            var sheet = book.GetSheetAt(0);
            var formatter = new DataFormatter(CultureInfo.CurrentCulture) { UseCachedValuesForFormulaCells = true };
            bool shown = (flags & FileFlags.AsDisplayed) != 0;
            var rows = new List<IList<object>>();
            for (int r = 0; r <= sheet.LastRowNum; r++)
            {
                var xr = sheet.GetRow(r);
                rows.Add(xr == null ? new List<object>() : Enumerable.Range(0, Math.Max(0, (int)xr.LastCellNum)).Select(c => CellValue(xr.GetCell(c), shown, formatter)).ToList());
            }
            Fill(rows, flags);
            int c0 = FirstCol(flags);
            for (int c = c0; c < Cols.Count; c++) Cols[c].Width = Math.Max(20, (int)(sheet.GetColumnWidth(c - c0) * 7 / 256) + 5);
            book.Close();
        }

        static object CellValue(ICell cell, bool shown, DataFormatter formatter)
        {
            if (cell == null) return null;
            if (shown) { var s = formatter.FormatCellValue(cell); return s.Length == 0 ? null : s; }
            switch (cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType)
            {
                case CellType.Numeric: return DateUtil.IsCellDateFormatted(cell) ? (object)cell.DateCellValue : cell.NumericCellValue;
                case CellType.Boolean: return cell.BooleanCellValue;
                case CellType.String: return cell.StringCellValue.Length == 0 ? null : cell.StringCellValue;
                default: return null;
            }
        }

        void Fill(List<IList<object>> rows, FileFlags flags)
        {
            BeginUpdate();
            int r0 = FirstRow(flags), c0 = FirstCol(flags);
            Rows.Count = r0 + rows.Count;
            Cols.Count = c0 + (rows.Count == 0 ? 0 : rows.Max(x => x.Count));
            Clear();
            for (int r = 0; r < rows.Count; r++)
                for (int c = 0; c < rows[r].Count; c++)
                    if (rows[r][c] != null && !"".Equals(rows[r][c])) SetData(r0 + r, c0 + c, rows[r][c], true);
            EndUpdate();
        }

        /// <summary>Writes one sheet: .xlsx with FileFlags.OpenXml, else .xls. Fixed rows are written bold.</summary>
        public void SaveExcel(string fileName, string sheetName, FileFlags flags)
        {
            IWorkbook book = (flags & FileFlags.OpenXml) != 0 ? new XSSFWorkbook() : (IWorkbook)new HSSFWorkbook();
            var sheet = book.CreateSheet(string.IsNullOrEmpty(sheetName) ? "Sheet1" : sheetName);
            var bold = book.CreateCellStyle();
            var boldFont = book.CreateFont();
            boldFont.IsBold = true;
            bold.SetFont(boldFont);
            var date = book.CreateCellStyle();
            date.DataFormat = book.CreateDataFormat().GetFormat("dd.mm.yyyy hh:mm");
            int r0 = FirstRow(flags), c0 = FirstCol(flags);
            for (int r = r0; r < Rows.Count; r++)
            {
                var xr = sheet.CreateRow(r - r0);
                for (int c = c0; c < Cols.Count; c++)
                {
                    var v = FileValue(r, c, flags);
                    if (v == null || "".Equals(v)) continue;
                    var cell = xr.CreateCell(c - c0);
                    switch (v)
                    {
                        case string s: cell.SetCellValue(s.Length > 32767 ? s.Substring(0, 32767) : s); break;
                        case bool b: cell.SetCellValue(b); break;
                        case DateTime d: cell.SetCellValue(d); cell.CellStyle = date; break;
                        case IConvertible n when !(v is char): cell.SetCellValue(Convert.ToDouble(n, CultureInfo.InvariantCulture)); break;
                        default: cell.SetCellValue(v.ToString()); break;
                    }
                    if (r < Rows.Fixed) cell.CellStyle = bold;
                }
            }
            for (int c = c0; c < Cols.Count; c++) sheet.SetColumnWidth(c - c0, Math.Min(255 * 256, Cols[c].Width * 256 / 7));
            using (var fs = File.Create(fileName)) book.Write(fs);
            book.Close();
        }
    }
}
