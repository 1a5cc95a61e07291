// Stands in for Microsoft.Office.Interop.Excel's Worksheet, Range, Font, Interior and Shapes: cells of an NPOI sheet.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using NPOI.SS.UserModel;
using NPOI.SS.Util;
using NPOI.XSSF.UserModel;
using static OfficeStandIn.OfficeHost;
using HAlign = NPOI.SS.UserModel.HorizontalAlignment;
using VAlign = NPOI.SS.UserModel.VerticalAlignment;
using XRange = Microsoft.Office.Interop.Excel.Range;

namespace Microsoft.Office.Interop.Excel
{
    public interface _Worksheet
    {
        void Select(object Replace = null);
    }

    public class Worksheet : _Worksheet
    {
        internal readonly Workbook Book;
        internal readonly ISheet Sheet;
        internal Worksheet(Workbook book, ISheet sheet) { Book = book; Sheet = sheet; }

        internal int Index => Book.Wb.GetSheetIndex(Sheet);
        internal int MaxR => Book.Wb.SpreadsheetVersion.MaxRows;
        internal int MaxC => Book.Wb.SpreadsheetVersion.MaxColumns;

        public string Name { get => Sheet.SheetName; set => Book.Wb.SetSheetName(Index, value); }
        public XRange Cells => new XRange(this, 1, 1, MaxR, MaxC);
        public XRange Rows => new XRange(this, 1, 1, MaxR, MaxC, 'R');
        public XRange Columns => new XRange(this, 1, 1, MaxR, MaxC, 'C');
        public Shapes Shapes => new Shapes(this);

        // Range("A1"), Range("B1:E1"), Range("D:I"), Range("B1", "B65536"): the box holding both corners.
        public XRange Range(object Cell1, object Cell2 = null)
        {
            var a = Box(Cell1);
            var b = Given(Cell2) ? Box(Cell2) : a;
            return new XRange(this, Math.Min(a[0], b[0]), Math.Min(a[1], b[1]), Math.Max(a[2], b[2]), Math.Max(a[3], b[3]));
        }

        int[] Box(object cell)
        {
            if (cell is XRange r) return new[] { r.R1, r.C1, r.R2, r.C2 };
            var parts = ((string)cell).Replace("$", "").ToUpperInvariant().Split(':');
            int[] Corner(string s, bool last)
            {
                var letters = new string(s.TakeWhile(char.IsLetter).ToArray());
                var digits = s.Substring(letters.Length);
                return new[] { digits != "" ? int.Parse(digits) : last ? MaxR : 1, letters != "" ? CellReference.ConvertColStringToIndex(letters) + 1 : last ? MaxC : 1 };
            }
            var lo = Corner(parts[0], false);
            var hi = Corner(parts[parts.Length - 1], true);
            return new[] { lo[0], lo[1], hi[0], hi[1] };
        }

        /// <summary>
        /// Replace is ignored and this sheet alone becomes selected, whereas Excel, given False,
        /// adds the sheet to those already selected.
        /// </summary>
        public void Select(object Replace = null)
        {
            Book.Wb.SetActiveSheet(Index);
            for (int i = 0; i < Book.Wb.NumberOfSheets; i++) Book.Wb.GetSheetAt(i).IsSelected = i == Index;
            Book.App.Books.Remove(Book);
            Book.App.Books.Add(Book);
        }

        // The copy goes right before Before or right after After.
        public void Copy(object Before = null, object After = null)
        {
            var copy = Book.Wb.CloneSheet(Index);
            // With neither Before nor After, the copy goes last in the same workbook, whereas
            // Excel puts it in a new workbook.
            Book.Wb.SetSheetOrder(copy.SheetName, Given(Before) ? ((Worksheet)Before).Index : Given(After) ? ((Worksheet)After).Index + 1 : Book.Wb.NumberOfSheets - 1);
        }

        public void Delete() => Book.Wb.RemoveSheetAt(Index);
    }

    // What Copy put on the clipboard: values, styles and merged areas of the copied cells.
    internal class Clip
    {
        internal object[,] Values;
        internal ICellStyle[,] Styles;
        internal List<CellRangeAddress> Merged;
    }

    public class Range
    {
        internal readonly Worksheet Ws;
        internal readonly int R1, C1, R2, C2;
        readonly char kind; // ' ' cells, 'R' rows, 'C' columns: what Item(n) counts

        internal Range(Worksheet ws, int r1, int c1, int r2, int c2, char kind = ' ')
        {
            Ws = ws; R1 = r1; C1 = c1; R2 = r2; C2 = c2; this.kind = kind;
        }

        int H => R2 - R1 + 1;
        int W => C2 - C1 + 1;
        Application App => Ws.Book.App;

        // Cells(row, column) with the column as a number or letters; Rows(n), Columns(n); a range's n-th cell.
        public object this[object RowIndex, object ColumnIndex = null]
        {
            get => At(RowIndex, ColumnIndex);
            set => At(RowIndex, ColumnIndex).Value = value;
        }

        XRange At(object row, object col)
        {
            if (Given(col))
            {
                int r = R1 + Convert.ToInt32(row) - 1;
                int c = C1 - 1 + (col is string s ? CellReference.ConvertColStringToIndex(s.ToUpperInvariant()) + 1 : Convert.ToInt32(col));
                return new XRange(Ws, r, c, r, c);
            }
            int i = Convert.ToInt32(row) - 1;
            if (kind == 'R') return new XRange(Ws, R1 + i, C1, R1 + i, C2, 'R');
            if (kind == 'C') return new XRange(Ws, R1, C1 + i, R2, C1 + i, 'C');
            return new XRange(Ws, R1 + i / W, C1 + i % W, R1 + i / W, C1 + i % W);
        }

        public int Row => R1;
        public XRange Cells => new XRange(Ws, R1, C1, R2, C2);
        public XRange EntireRow => new XRange(Ws, R1, 1, R2, Ws.MaxC, 'R');
        public Font Font => new Font(this);
        public Interior Interior => new Interior(this);

        // One cell gives its value; more give a 1-based two-dimensional array, as Excel does.
        public object Value
        {
            get
            {
                if (H == 1 && W == 1) return Get(Cell(R1, C1, false));
                var a = Array.CreateInstance(typeof(object), new[] { H, W }, new[] { 1, 1 });
                for (int r = 0; r < H; r++)
                    for (int c = 0; c < W; c++) a.SetValue(Get(Cell(R1 + r, C1 + c, false)), r + 1, c + 1);
                return a;
            }
            set
            {
                if (value is Array a && a.Rank == 2)
                {
                    for (int r = 0; r < Math.Min(H, a.GetLength(0)); r++)
                        for (int c = 0; c < Math.Min(W, a.GetLength(1)); c++)
                            Put(Ws.Book, Cell(R1 + r, C1 + c, true), a.GetValue(a.GetLowerBound(0) + r, a.GetLowerBound(1) + c), true);
                }
                else foreach (var cell in Each()) Put(Ws.Book, cell, value, true);
            }
        }

        public object HorizontalAlignment
        {
            // Any value other than xlCenter gives left alignment here, whereas Excel applies each
            // XlHAlign value, such as right or justify.
            set => Restyle("h" + value, (st, f) => st.Alignment = Convert.ToInt32(value) == (int)Constants.xlCenter ? HAlign.Center : HAlign.Left);
        }

        public object VerticalAlignment
        {
            // Any value other than xlCenter gives bottom alignment, whereas Excel also applies
            // top, justify and distributed.
            set => Restyle("v" + value, (st, f) => st.VerticalAlignment = Convert.ToInt32(value) == (int)Constants.xlCenter ? VAlign.Center : VAlign.Bottom);
        }

        /// <summary>
        /// False leaves the cells as they are, whereas Excel unmerges them.
        /// </summary>
        public object MergeCells { set { if (Convert.ToBoolean(value)) Merge(); } }

        /// <summary>
        /// Across is ignored, so the whole box becomes one merged area even where Excel, given
        /// True, would merge each row on its own.
        /// </summary>
        public void Merge(object Across = null) => Merge(new CellRangeAddress(R1 - 1, R2 - 1, C1 - 1, C2 - 1));

        void Merge(CellRangeAddress a)
        {
            for (int i = Ws.Sheet.NumMergedRegions - 1; i >= 0; i--)
                if (Ws.Sheet.GetMergedRegion(i).Intersects(a)) Ws.Sheet.RemoveMergedRegion(i);
            Ws.Sheet.AddMergedRegion(a);
        }

        public object ColumnWidth
        {
            set { for (int c = C1; c <= C2; c++) Ws.Sheet.SetColumnWidth(c - 1, (int)(Convert.ToDouble(value) * 256)); }
        }

        public object RowHeight
        {
            set { for (int r = R1; r <= R2; r++) (Ws.Sheet.GetRow(r - 1) ?? Ws.Sheet.CreateRow(r - 1)).HeightInPoints = Convert.ToSingle(value); }
        }

        // Looks in the range row by row, starting after its first cell and ending with it; "" finds the first empty cell.
        public XRange Find(object What, object After = null, object LookIn = null, object LookAt = null, object SearchOrder = null,
            XlSearchDirection SearchDirection = XlSearchDirection.xlNext, object MatchCase = null, object MatchByte = null, object SearchFormat = null)
        {
            // After, LookIn, LookAt, SearchOrder, SearchDirection and MatchCase are ignored, so
            // every search is a case-insensitive match on part of the cell text; Excel honours
            // these and keeps several of them for later searches.
            var what = Convert.ToString(What);
            long n = (long)H * W;
            for (long k = 1; k <= n; k++)
            {
                int r = R1 + (int)(k % n / W), c = C1 + (int)(k % n % W);
                var text = Convert.ToString(Get(Cell(r, c, false)), CultureInfo.CurrentCulture) ?? "";
                if (what == "" ? text == "" : text.IndexOf(what, StringComparison.CurrentCultureIgnoreCase) >= 0) return new XRange(Ws, r, c, r, c);
            }
            return null;
        }

        public void Select()
        {
            Ws.Select();
            App.Selection = this;
        }

        public void Copy(object Destination = null)
        {
            var clip = new Clip { Values = new object[H, W], Styles = new ICellStyle[H, W] };
            for (int r = 0; r < H; r++)
                for (int c = 0; c < W; c++)
                {
                    var cell = Cell(R1 + r, C1 + c, false);
                    clip.Values[r, c] = Get(cell);
                    clip.Styles[r, c] = cell?.CellStyle;
                }
            var box = new CellRangeAddress(R1 - 1, R2 - 1, C1 - 1, C2 - 1);
            clip.Merged = Ws.Sheet.MergedRegions.Where(m => box.IsInRange(m.FirstRow, m.FirstColumn) && box.IsInRange(m.LastRow, m.LastColumn))
                .Select(m => new CellRangeAddress(m.FirstRow - R1 + 1, m.LastRow - R1 + 1, m.FirstColumn - C1 + 1, m.LastColumn - C1 + 1)).ToList();
            // Without a Destination the cells go to the application's own clipboard, not the
            // system clipboard that Excel fills.
            if (Given(Destination)) ((XRange)Destination).Paste(clip);
            else App.Clipboard = clip;
        }

        /// <summary>
        /// Paste, Operation, SkipBlanks and Transpose are ignored, so values, styles and merged
        /// areas are always pasted as copied.
        /// </summary>
        public void PasteSpecial(object Paste = null, object Operation = null, object SkipBlanks = null, object Transpose = null) => this.Paste(App.Clipboard);

        // The copy fills the range when the range is a whole number of copies, else it is pasted once from the first cell.
        void Paste(Clip clip)
        {
            int h = clip.Values.GetLength(0), w = clip.Values.GetLength(1);
            int th = H % h == 0 ? H : h, tw = W % w == 0 ? W : w;
            for (int r = 0; r < th; r++)
                for (int c = 0; c < tw; c++)
                {
                    var cell = Cell(R1 + r, C1 + c, true);
                    Put(Ws.Book, cell, clip.Values[r % h, c % w], false);
                    cell.CellStyle = clip.Styles[r % h, c % w] ?? Ws.Book.Wb.GetCellStyleAt(0);
                }
            for (int r = 0; r < th; r += h)
                for (int c = 0; c < tw; c += w)
                    foreach (var m in clip.Merged)
                        Merge(new CellRangeAddress(R1 - 1 + r + m.FirstRow, R1 - 1 + r + m.LastRow, C1 - 1 + c + m.FirstColumn, C1 - 1 + c + m.LastColumn));
        }

        // Rows are inserted at the range (whole rows shift down); copied cells, if any, fill them.
        public void Insert(object Shift = null, object CopyOrigin = null)
        {
            // Shift is ignored and whole rows always move down, even for a range narrower than the
            // sheet, where Excel shifts only the range's own cells.
            ShiftDown(R1 - 1, H);
            if (App.Clipboard != null) Paste(App.Clipboard);
        }

        // The range's rows go and the rows below move up.
        public void Delete(object Shift = null)
        {
            var s = Ws.Sheet;
            // Whole rows go whatever the range's width or Shift, whereas Excel removes only the
            // range's cells and moves the neighbouring ones up or left.
            for (int r = R1; r <= R2; r++) if (s.GetRow(r - 1) is IRow row) s.RemoveRow(row);
            for (int i = s.NumMergedRegions - 1; i >= 0; i--)
                if (s.GetMergedRegion(i).FirstRow >= R1 - 1 && s.GetMergedRegion(i).LastRow <= R2 - 1) s.RemoveMergedRegion(i);
            ShiftDown(R2, -H);
        }

        // Moves the rows from a 0-based row to the last by n rows, with their merged areas (NPOI's ShiftRows drops those).
        void ShiftDown(int from, int n)
        {
            var s = Ws.Sheet;
            if (from > s.LastRowNum) return;
            var moved = new List<CellRangeAddress>();
            for (int i = s.NumMergedRegions - 1; i >= 0; i--)
                if (s.GetMergedRegion(i).FirstRow >= from) { moved.Add(s.GetMergedRegion(i)); s.RemoveMergedRegion(i); }
            s.ShiftRows(from, s.LastRowNum, n, true, false);
            foreach (var m in moved) s.AddMergedRegion(new CellRangeAddress(m.FirstRow + n, m.LastRow + n, m.FirstColumn, m.LastColumn));
        }

        ICell Cell(int r, int c, bool create)
        {
            var row = Ws.Sheet.GetRow(r - 1);
            if (row == null && create) row = Ws.Sheet.CreateRow(r - 1);
            var cell = row?.GetCell(c - 1);
            if (cell == null && create)
            {
                cell = row.CreateCell(c - 1);
                var st = row.RowStyle ?? Ws.Sheet.GetColumnStyle(c - 1);
                if (st != null) cell.CellStyle = st;
            }
            return cell;
        }

        // The range's cells; for whole rows or columns only the cells that exist.
        IEnumerable<ICell> Each()
        {
            bool wide = C1 == 1 && C2 == Ws.MaxC, tall = R1 == 1 && R2 == Ws.MaxR;
            if (!wide && !tall)
            {
                for (int r = R1; r <= R2; r++)
                    for (int c = C1; c <= C2; c++) yield return Cell(r, c, true);
                yield break;
            }
            for (int r = R1; r <= Math.Min(R2, Ws.Sheet.LastRowNum + 1); r++)
                if (Ws.Sheet.GetRow(r - 1) is IRow row)
                    foreach (var cell in row.Cells.Where(x => x.ColumnIndex >= C1 - 1 && x.ColumnIndex <= C2 - 1).ToList()) yield return cell;
        }

        // Changes the style of the range's cells, and of whole rows or columns so later cells get it too.
        internal void Restyle(string key, Action<ICellStyle, IFont> change)
        {
            var book = Ws.Book;
            foreach (var cell in Each()) cell.CellStyle = book.Derive(cell.CellStyle, key, change);
            bool wide = C1 == 1 && C2 == Ws.MaxC, tall = R1 == 1 && R2 == Ws.MaxR;
            if (wide && !tall)
                for (int r = R1; r <= R2; r++)
                {
                    var row = Ws.Sheet.GetRow(r - 1) ?? Ws.Sheet.CreateRow(r - 1);
                    row.RowStyle = book.Derive(row.RowStyle, key, change);
                }
            if (tall && !wide)
                for (int c = C1; c <= C2; c++) Ws.Sheet.SetDefaultColumnStyle(c - 1, book.Derive(Ws.Sheet.GetColumnStyle(c - 1), key, change));
        }

        internal static object Get(ICell cell)
        {
            if (cell == null) return null;
            switch (cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType)
            {
                case CellType.Numeric: return DateUtil.IsCellDateFormatted(cell) ? (object)cell.DateCellValue : cell.NumericCellValue;
                case CellType.String: return cell.StringCellValue;
                case CellType.Boolean: return cell.BooleanCellValue;
                default: return null;
            }
        }

        // Text is taken as Excel takes typed text: a number becomes a number; "" or Nothing empties the cell.
        internal static void Put(Workbook book, ICell cell, object v, bool parse)
        {
            if (!Given(v) || v as string == "") cell.SetBlank();
            else if (v is string s)
            {
                if (parse && double.TryParse(s, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.CurrentCulture, out var d) && !double.IsNaN(d) && !double.IsInfinity(d)) cell.SetCellValue(d);
                else cell.SetCellValue(s);
            }
            else if (v is bool b) cell.SetCellValue(b);
            else if (v is DateTime t)
            {
                cell.SetCellValue(t);
                if (!DateUtil.IsCellDateFormatted(cell))
                    cell.CellStyle = book.Derive(cell.CellStyle, "d", (st, f) => st.DataFormat = book.Wb.CreateDataFormat().GetFormat("dd/mm/yyyy hh:mm"));
            }
            else if (v is IConvertible && !(v is char)) cell.SetCellValue(Convert.ToDouble(v));
            else cell.SetCellValue(v.ToString());
        }
    }

    public class Font
    {
        readonly XRange range;
        internal Font(XRange range) { this.range = range; }

        public object Bold { set => range.Restyle("b" + value, (st, f) => f.IsBold = Convert.ToBoolean(value)); }
        public object Size { set => range.Restyle("s" + value, (st, f) => f.FontHeightInPoints = Convert.ToDouble(value)); }
        /// <summary>
        /// The value is read as true or false, giving a single underline or none, whereas Excel
        /// takes XlUnderlineStyle values such as double.
        /// </summary>
        public object Underline { set => range.Restyle("u" + value, (st, f) => f.Underline = Convert.ToBoolean(value) ? FontUnderlineType.Single : FontUnderlineType.None); }
    }

    public class Interior
    {
        readonly XRange range;
        internal Interior(XRange range) { this.range = range; }

        // Color is VB's RGB(): red in the low byte.
        public object Color
        {
            set => range.Restyle("i" + value, (st, f) =>
            {
                int rgb = Convert.ToInt32(value);
                var bytes = new[] { (byte)rgb, (byte)(rgb >> 8), (byte)(rgb >> 16) };
                ((XSSFCellStyle)st).SetFillForegroundColor(new XSSFColor(bytes)); // the program colours only workbooks it makes (.xlsx)
                st.FillPattern = FillPattern.SolidForeground;
            });
        }
    }

    public class Shapes
    {
        readonly Worksheet ws;
        internal Shapes(Worksheet ws) { this.ws = ws; }

        /// <summary>
        /// Index is matched only as a shape name, so a number n finds a shape named n rather than
        /// Excel's n-th shape.
        /// </summary>
        public Shape this[object Index] => new Shape(ws, (ws.Sheet.DrawingPatriarch as XSSFDrawing)?.GetShapes().OfType<XSSFSimpleShape>()
            .FirstOrDefault(s => s.ShapeName == Convert.ToString(Index)) ?? throw new ArgumentException("No se encontró el elemento con el nombre especificado: " + Index));
    }

    // A drawn shape; selected, it stands for Selection.ShapeRange(1).TextFrame2.TextRange.Characters too.
    public class Shape
    {
        readonly Worksheet ws;
        readonly XSSFSimpleShape shape;
        internal Shape(Worksheet ws, XSSFSimpleShape shape) { this.ws = ws; this.shape = shape; }

        public void Select() => ws.Book.App.Selection = this;
        public Shape ShapeRange(object Index = null) => this;
        public Shape TextFrame2 => this;
        public Shape TextRange => this;
        public Shape Characters => this;
        public string Text { set => shape.SetText(value); }
    }
}
