// Stand-in for Word (a host program; there is no COM) and the interop enums DorroVia compiles against.
// CreateObject("Word.Application") finds it by its ProgId. A document is plain text with a cursor; the
// text is written beside the temp folder's copy of the document when Word is shown.
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;

namespace Microsoft.Office.Interop.Word
{
    /// <summary>
    /// Keeps one active document per Application as a StringBuilder: Open and Add replace it, and
    /// Quit clears it. Each document owns one Selection that holds a start and an end offset into
    /// that text. Typing, pasting and backspacing edit the text between those offsets, moves are
    /// clamped to the ends of the text, and lines are split at carriage returns.
    /// </summary>
    public enum WdUnits { wdCharacter = 1, wdLine = 5 }
    public enum WdRecoveryType { wdPasteDefault = 0 }
}

namespace WordStandIn
{
    [ProgId("Word.Application")]
    public class Application
    {
        private bool visible;
        public Application() { Documents = new Documents(this); }
        public Documents Documents { get; }
        public Selection Selection => Documents.Active?.Selection;

        public bool Visible
        {
            get { return visible; }
            set
            {
                visible = value;
                Document doc = Documents.Active;
                if (value && doc != null) File.WriteAllText(Path.Combine(Path.GetTempPath(), doc.Name + ".txt"), doc.Text.ToString().Replace("\r", Environment.NewLine));
            }
        }

        public void Quit(object SaveChanges = null) { Documents.Active = null; }
    }

    public class Documents
    {
        internal Document Active;
        internal Documents(Application app) { }

        public Document Open(object FileName, object ConfirmConversions = null, object ReadOnly = null)
        {
            string path = Convert.ToString(FileName).Replace('\\', Path.DirectorySeparatorChar);
            if (!File.Exists(path)) throw new FileNotFoundException("The document cannot be found.", path);
            return Active = new Document(Path.GetFileName(path));
        }

        public Document Add(object Template = null) { return Active = new Document("Document1"); }
    }

    public class Document
    {
        internal readonly StringBuilder Text = new StringBuilder();
        internal Document(string name) { Name = name; Selection = new Selection(this); }
        public string Name { get; }
        public Selection Selection { get; }
    }

    public class Font { public string Name { get; set; } public float Size { get; set; } public bool Bold { get; set; } }

    public class Selection
    {
        private readonly Document doc;
        private int start, end;
        /// <summary>
        /// The clipboard lives only in this Selection, and each document has its own. A copy in one
        /// document is therefore not pasted into another, unlike Word, whose Copy goes to the
        /// system clipboard.
        /// </summary>
        private string clipboard = "";
        internal Selection(Document doc) { this.doc = doc; }
        public Font Font { get; } = new Font();

        public void WholeStory() { start = 0; end = doc.Text.Length; }
        public void Copy() { clipboard = doc.Text.ToString(start, end - start); }

        public void TypeText(string Text)
        {
            doc.Text.Remove(start, end - start).Insert(start, Text);
            start = end = start + Text.Length;
        }

        public void PasteAndFormat(object Type) { TypeText(clipboard); }

        public void TypeBackspace()
        {
            if (end > start) doc.Text.Remove(start, end - start);
            else if (start > 0) doc.Text.Remove(--start, 1);
            end = start;
        }

        public void MoveRight(object Unit = null, object Count = null) { start = end = Math.Min(doc.Text.Length, end + Steps(Count)); }
        public void MoveLeft(object Unit = null, object Count = null) { start = end = Math.Max(0, start - Steps(Count)); }
        public void MoveDown(object Unit = null, object Count = null) { for (int i = 0; i < Steps(Count); i++) Line(+1); }
        public void MoveUp(object Unit = null, object Count = null) { for (int i = 0; i < Steps(Count); i++) Line(-1); }

        private static int Steps(object count) => count == null ? 1 : Convert.ToInt32(count);

        // Moves to the same column of the next or previous paragraph line (Word ends each with "\r").
        private void Line(int direction)
        {
            string text = doc.Text.ToString();
            int lineStart = start == 0 ? 0 : text.LastIndexOf('\r', start - 1) + 1, column = start - lineStart;
            int target;
            if (direction > 0)
            {
                int next = text.IndexOf('\r', start);
                if (next < 0) { start = end = text.Length; return; }
                target = next + 1;
            }
            else
            {
                if (lineStart == 0) { start = end = 0; return; }
                target = lineStart - 1 == 0 ? 0 : text.LastIndexOf('\r', lineStart - 2) + 1;
            }
            int lineEnd = text.IndexOf('\r', target);
            start = end = Math.Min(target + column, lineEnd < 0 ? text.Length : lineEnd);
        }
    }
}
