// Stands in for Microsoft.Office.Interop.Excel's Application, Workbooks, Workbook and Sheets: workbooks held by NPOI.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.Linq;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;
using static OfficeStandIn.OfficeHost;

namespace Microsoft.Office.Interop.Excel
{
    [ProgId("Excel.Application")]
    public class Application
    {
        internal readonly List<Workbook> Books = new List<Workbook>();
        internal static int Made; // numbers new workbooks in this process: Libro1, salidas2...
        internal Clip Clipboard;
        bool visible;

        public Workbooks Workbooks => new Workbooks(this);
        /// <summary>
        /// The last workbook added or opened stands in for Excel's active workbook here.
        /// </summary>
        public Sheets Worksheets => Books.Last().Worksheets;
        public Worksheet ActiveSheet => Books.Last().ActiveSheet;
        public object Selection { get; internal set; }

        // Showing Excel writes each open workbook where the user can open it (again at each show) and opens it once.
        public bool Visible
        {
            get => visible;
            set
            {
                if (value) foreach (var b in Books) b.Show(!visible);
                visible = value;
            }
        }

        public void Quit() => Books.Clear();
    }

    public class ApplicationClass : Application { }

    public class Workbooks
    {
        readonly Application app;
        internal Workbooks(Application app) { this.app = app; }

        public Workbook Add(object Template = null)
        {
            IWorkbook wb;
            if (Given(Template)) wb = Workbook.Load((string)Template);
            else { wb = new XSSFWorkbook(); wb.CreateSheet("Hoja1"); }
            var name = (Given(Template) ? BaseName((string)Template) : "Libro") + ++Application.Made;
            return Keep(new Workbook(app, wb, name, null));
        }

        public Workbook Open(string Filename) => Keep(new Workbook(app, Workbook.Load(Filename), BaseName(Filename), Filename));

        public void Close() => app.Books.Clear();

        Workbook Keep(Workbook b) { app.Books.Add(b); return b; }
    }

    public class Workbook
    {
        internal readonly Application App;
        internal readonly IWorkbook Wb;
        internal string Name, FullName;
        readonly Dictionary<string, ICellStyle> styles = new Dictionary<string, ICellStyle>();

        internal Workbook(Application app, IWorkbook wb, string name, string fullName) { App = app; Wb = wb; Name = name; FullName = fullName; }

        public Sheets Worksheets => new Sheets(this);
        public Worksheet ActiveSheet => new Worksheet(this, Wb.GetSheetAt(Wb.ActiveSheetIndex));
        /// <summary>
        /// A plain flag in this stub: edits never set it to false and only SaveAs sets it to true,
        /// unlike Excel, which tracks changes to the workbook.
        /// </summary>
        public bool Saved { get; set; }

        /// <summary>
        /// Only the file extension chooses the format here. FileFormat, Password and the other
        /// options are ignored, whereas Excel saves in the given FileFormat and protects the file
        /// with a given Password.
        /// </summary>
        public void SaveAs(object Filename, object FileFormat = null, object Password = null, object WriteResPassword = null,
            object ReadOnlyRecommended = null, object CreateBackup = null, object AccessMode = null, object ConflictResolution = null,
            object AddToMru = null, object TextCodepage = null, object TextVisualLayout = null, object Local = null)
        {
            var f = (string)Filename;
            if (Path.GetExtension(f) == "") f += ".xlsx";
            Write(f);
            FullName = f;
            Name = BaseName(f);
            Saved = true;
        }

        public void Close(object SaveChanges = null, object Filename = null, object RouteWorkbook = null)
        {
            if (Given(SaveChanges) && Convert.ToBoolean(SaveChanges))
            {
                if (Given(Filename)) SaveAs(Filename);
                else if (FullName != null) Write(FullName);
            }
            App.Books.Remove(this);
        }

        // Every sheet goes into one PDF, as Excel does for a workbook.
        public void ExportAsFixedFormat(XlFixedFormatType Type, object Filename = null, object Quality = null, object IncludeDocProperties = null,
            object IgnorePrintAreas = null, object From = null, object To = null, object OpenAfterPublish = null, object FixedFormatExtClassPtr = null)
        {
            // Type, Quality, From and To are ignored, so an XPS request still produces a PDF of
            // every sheet, where Excel follows the chosen type and page range.
            var f = (string)Filename;
            if (Path.GetExtension(f) == "") f += ".pdf";
            var tmp = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + Ext);
            Write(tmp);
            try { ConvertFile(tmp, "pdf", f); }
            finally { File.Delete(tmp); }
            if (Given(OpenAfterPublish) && Convert.ToBoolean(OpenAfterPublish)) Open(f);
        }

        string Ext => Wb is XSSFWorkbook ? ".xlsx" : ".xls";

        internal void Show(bool open)
        {
            var f = Shown(Name + Ext);
            Write(f);
            if (open) Open(f);
        }

        // Writes the workbook in the format its file name asks for, converting through LibreOffice when the model differs.
        internal void Write(string path)
        {
            var ext = Path.GetExtension(path).ToLowerInvariant();
            if (ext == ".xlsx" && !(Wb is XSSFWorkbook) || ext == ".xls" && Wb is XSSFWorkbook)
            {
                var tmp = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + Ext);
                Write(tmp);
                try { ConvertFile(tmp, ext.Substring(1), path); }
                finally { File.Delete(tmp); }
                return;
            }
            using (var s = File.Create(path)) Wb.Write(s);
        }

        internal static IWorkbook Load(string path)
        {
            var bytes = File.ReadAllBytes(path);
            int i = 0;
            while (i < bytes.Length && (bytes[i] <= ' ' || bytes[i] > 127)) i++; // whitespace and a UTF-8 byte-order mark
            using (var s = new MemoryStream(bytes))
                return i < bytes.Length && bytes[i] == '<' ? FromSpreadsheetMl(s) : WorkbookFactory.Create(s);
        }

        // The XML Spreadsheet 2003 files the program writes itself, read as strictly as a spreadsheet program does.
        static IWorkbook FromSpreadsheetMl(Stream s)
        {
            const string ns = "urn:schemas-microsoft-com:office:spreadsheet";
            XName X(string n) => XName.Get(n, ns);
            var doc = XDocument.Load(XmlReader.Create(s, new XmlReaderSettings { DtdProcessing = DtdProcessing.Ignore }));
            var wb = new XSSFWorkbook();
            foreach (var ws in doc.Descendants(X("Worksheet")))
            {
                var sheet = wb.CreateSheet((string)ws.Attribute(X("Name")) ?? "Hoja" + (wb.NumberOfSheets + 1));
                int r = 0, c = 0;
                foreach (var col in ws.Descendants(X("Column")))
                    sheet.SetColumnWidth(c++, (int)((double)col.Attribute(X("Width")) / 5.25 * 256));
                foreach (var row in ws.Descendants(X("Row")))
                {
                    var xr = sheet.CreateRow(r++);
                    c = 0;
                    // The program writes every cell as ss:Type="String", one after another.
                    foreach (var cell in row.Elements(X("Cell")))
                        xr.CreateCell(c++).SetCellValue((string)cell.Element(X("Data")) ?? "");
                }
            }
            return wb;
        }

        // A style like src with one change, made once per workbook for each source style and change.
        internal ICellStyle Derive(ICellStyle src, string key, Action<ICellStyle, IFont> change)
        {
            src = src ?? Wb.GetCellStyleAt(0);
            key = src.Index + key;
            if (styles.TryGetValue(key, out var st)) return st;
            st = Wb.CreateCellStyle();
            st.CloneStyleFrom(src);
            var o = src.GetFont(Wb);
            var f = Wb.CreateFont();
            f.FontName = o.FontName; f.FontHeight = o.FontHeight; f.IsBold = o.IsBold; f.IsItalic = o.IsItalic; f.Underline = o.Underline; f.Color = o.Color;
            change(st, f);
            st.SetFont(f);
            return styles[key] = st;
        }
    }

    public class Sheets
    {
        readonly Workbook book;
        internal Sheets(Workbook book) { this.book = book; }

        public int Count => book.Wb.NumberOfSheets;

        /// <summary>
        /// An unknown name throws a COMException as Excel does, but an out-of-range number fails
        /// inside NPOI with NPOI's own exception, not the COMException Excel raises.
        /// </summary>
        public Worksheet this[object Index] => new Worksheet(book, Index is string n
            ? book.Wb.GetSheet(n) ?? throw new COMException("Subíndice fuera del intervalo: " + n)
            : book.Wb.GetSheetAt(Convert.ToInt32(Index) - 1));

        // A new sheet goes before the active one (or where Before/After say) and becomes active.
        public Worksheet Add(object Before = null, object After = null, object Count = null, object Type = null)
        {
            // Count and Type are ignored, so exactly one worksheet is added, whereas Excel adds
            // Count sheets.
            var wb = book.Wb;
            int at = Given(After) ? ((Worksheet)After).Index + 1 : Given(Before) ? ((Worksheet)Before).Index : wb.ActiveSheetIndex;
            int n = wb.NumberOfSheets + 1;
            while (wb.GetSheet("Hoja" + n) != null) n++;
            var sheet = wb.CreateSheet("Hoja" + n);
            wb.SetSheetOrder(sheet.SheetName, at);
            var ws = new Worksheet(book, sheet);
            ws.Select();
            return ws;
        }
    }
}
