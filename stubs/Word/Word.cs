// Stands in for Microsoft.Office.Interop.Word (the Word host): Documents.Add fills a copy of a template, Find.Execute replaces text.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using NPOI.XWPF.UserModel;
using static OfficeStandIn.OfficeHost;

namespace Microsoft.Office.Interop.Word
{
    public enum WdReplace { wdReplaceAll = 2 }

    public class Application
    {
        internal readonly List<Document> Docs = new List<Document>();
        internal static int Made; // numbers new documents in this process: Documento1, Documento2...
        bool visible;

        public Documents Documents => new Documents(this);

        // Showing Word writes each open document where the user can open it (again at each show) and opens it once.
        public bool Visible
        {
            get => visible;
            set
            {
                if (value)
                    foreach (var d in Docs)
                    {
                        var f = Shown(d.Name + ".docx");
                        using (var s = File.Create(f)) d.Doc.Write(s);
                        if (!visible) Open(f);
                    }
                visible = value;
            }
        }
    }

    public class Documents
    {
        readonly Application app;
        internal Documents(Application app) { this.app = app; }

        // A .docx template is read as it is; any other (a .doc) is converted by LibreOffice first.
        public Document Add(object Template = null, object NewTemplate = null, object DocumentType = null, object Visible = null)
        {
            XWPFDocument doc;
            if (!Given(Template)) doc = new XWPFDocument();
            else
            {
                var path = (string)Template;
                var bytes = File.ReadAllBytes(path);
                if (bytes.Length < 2 || bytes[0] != 'P' || bytes[1] != 'K')
                {
                    var docx = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + ".docx");
                    ConvertFile(path, "docx", docx);
                    bytes = File.ReadAllBytes(docx);
                    File.Delete(docx);
                }
                doc = new XWPFDocument(new MemoryStream(bytes));
            }
            var d = new Document { Doc = doc, Name = "Documento" + ++Application.Made };
            app.Docs.Add(d);
            return d;
        }
    }

    public class Document
    {
        internal XWPFDocument Doc;
        internal string Name;

        public Range Content => new Range(this);
    }

    public class Range
    {
        readonly Document doc;
        internal Range(Document doc) { this.doc = doc; }

        public Find Find => new Find(doc);
    }

    public class Find
    {
        readonly Document doc;
        internal Find(Document doc) { this.doc = doc; }

        // Replaces FindText with ReplaceWith in the body's paragraphs and tables; tells whether the text was there.
        public bool Execute(object FindText = null, object MatchCase = null, object MatchWholeWord = null, object MatchWildcards = null,
            object MatchSoundsLike = null, object MatchAllWordForms = null, object Forward = null, object Wrap = null, object Format = null,
            object ReplaceWith = null, object Replace = null)
        {
            var what = Convert.ToString(FindText);
            var paragraphs = doc.Doc.Paragraphs.Concat(doc.Doc.Tables.SelectMany(t => t.Rows).SelectMany(r => r.GetTableCells()).SelectMany(c => c.Paragraphs)).ToList();
            bool found = paragraphs.Any(p => p.Text.Contains(what));
            if (found && Given(Replace) && Convert.ToInt32(Replace) == (int)WdReplace.wdReplaceAll)
                foreach (var p in paragraphs) p.ReplaceText(what, Given(ReplaceWith) ? Convert.ToString(ReplaceWith) : "");
            return found;
        }
    }
}
