// Stand-in for ICSharpCode.TextEditor's controls (the third-party code editor): a TextArea over
// a RichTextBox (editing, undo/redo, caret and selection in document terms, keyword and comment
// colours from the loaded syntax definition, tool-tip requests on hover) inside a TextAreaControl
// and a TextEditorControl, and the editor actions the program runs.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using ICSharpCode.TextEditor.Document;

namespace ICSharpCode.TextEditor
{
    /// <summary>A line and column (Y and X), both from 0.</summary>
    public struct TextLocation
    {
        public TextLocation(int column, int line) { X = column; Y = line; }
        public int X { get; set; }
        public int Y { get; set; }
        public int Column { get => X; set => X = value; }
        public int Line { get => Y; set => Y = value; }
    }

    public class ToolTipRequestEventArgs : EventArgs
    {
        public ToolTipRequestEventArgs(Point mousePosition, TextLocation logicalPosition, bool inDocument)
        {
            MousePosition = mousePosition; LogicalPosition = logicalPosition; InDocument = inDocument;
        }
        public Point MousePosition { get; }
        public TextLocation LogicalPosition { get; }
        public bool InDocument { get; }
        public bool ToolTipShown { get; private set; }
        public string ToolTipText { get; private set; }
        public void ShowToolTip(string text) { ToolTipShown = true; ToolTipText = text; }
    }

    public delegate void ToolTipRequestEventHandler(object sender, ToolTipRequestEventArgs e);

    /// <summary>The caret of a TextArea, in document offsets and line/column.</summary>
    public class Caret
    {
        readonly TextArea area;
        internal Caret(TextArea area) { this.area = area; }
        public event EventHandler PositionChanged;
        internal void OnPositionChanged() => PositionChanged?.Invoke(this, EventArgs.Empty);

        public int Offset => area.Doc.FromBox(area.SelectionStart);
        public TextLocation Position
        {
            get => area.Doc.OffsetToPosition(Offset);
            set
            {
                area.SelectionStart = area.Doc.ToBox(area.Doc.PositionToOffset(value));
                area.SelectionLength = 0;
            }
        }
        public int Line { get => Position.Line; set => Position = new TextLocation(Column, value); }
        public int Column { get => Position.Column; set => Position = new TextLocation(value, Line); }
        public Point ScreenPosition => area.GetPositionFromCharIndex(area.SelectionStart);
        public void UpdateCaretPosition() => area.ScrollToCaret();
    }

    public class TextView
    {
        readonly TextArea area;
        internal TextView(TextArea area) { this.area = area; }
        public Rectangle DrawingPosition => new Rectangle(0, 0, area.ClientSize.Width, area.ClientSize.Height);

        public int GetDrawingXPos(int logicalLine, int logicalColumn) =>
            area.GetPositionFromCharIndex(area.Doc.ToBox(area.Doc.PositionToOffset(new TextLocation(logicalColumn, logicalLine)))).X;
    }

    /// <summary>
    /// The editing surface. Its own events (keys, mouse) are the program's; ToolTipRequest comes
    /// when the mouse rests over the text. The text is coloured by the syntax definition set with
    /// TextEditorControl.SetHighlighting: keywords, digits, and line comments to the end of the line.
    /// </summary>
    public class TextArea : RichTextBox
    {
        readonly Timer recolor = new Timer { Interval = 150 };
        bool coloring, undoing;
        // The box's changes, each as (index, text before, text after), and the text after the last one.
        readonly Stack<Tuple<int, string, string>> undo = new Stack<Tuple<int, string, string>>(), redo = new Stack<Tuple<int, string, string>>();
        string last = "";
        internal int UpdateLevel;

        internal TextArea(TextAreaControl owner)
        {
            MotherTextAreaControl = owner;
            Multiline = true; WordWrap = false; AcceptsTab = true; DetectUrls = false; HideSelection = false;
            ScrollBars = RichTextBoxScrollBars.Both;
            Font = new Font(FontFamily.GenericMonospace, 10);
            Doc = new DefaultDocument(this);
            Caret = new Caret(this);
            SelectionManager = new SelectionManager(this);
            TextView = new TextView(this);
            recolor.Tick += (s, e) => { recolor.Stop(); Recolor(); };
        }

        public TextAreaControl MotherTextAreaControl { get; }
        internal DefaultDocument Doc { get; }
        public IDocument Document => Doc;
        public Caret Caret { get; }
        public SelectionManager SelectionManager { get; }
        public TextView TextView { get; }
        public bool AutoClearSelection { get; set; } = true;
        internal HighlightDefinition Highlighting { get; set; }

        public event ToolTipRequestEventHandler ToolTipRequest;

        /// <summary>Replaces part of the box's text where the user's own edits go, so undo takes it back.</summary>
        internal void ReplaceBox(int start, int length, string text)
        {
            int keep = SelectionStart;
            Select(start, length);
            SelectedText = text.Replace("\r\n", "\n");
            SelectionStart = keep <= start ? keep : keep + text.Replace("\r\n", "\n").Length - length;
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (coloring) return;
            string now = Text;
            int p = 0, s = 0;
            while (p < last.Length && p < now.Length && last[p] == now[p]) p++;
            while (s < last.Length - p && s < now.Length - p && last[last.Length - 1 - s] == now[now.Length - 1 - s]) s++;
            if (!undoing && last != now) { undo.Push(Tuple.Create(p, last.Substring(p, last.Length - p - s), now.Substring(p, now.Length - p - s))); redo.Clear(); }
            last = now;
            Doc.OnDocumentChanged();
            if (UpdateLevel == 0) { recolor.Stop(); recolor.Start(); }
        }

        public new bool CanUndo => undo.Count > 0;
        public new bool CanRedo => redo.Count > 0;
        public new void ClearUndo() { undo.Clear(); redo.Clear(); last = Text; }
        public new void Undo() => Change(undo, redo, false);
        public new void Redo() => Change(redo, undo, true);

        /// <summary>Takes back (or makes again) the last change of one stack and keeps it on the other.</summary>
        void Change(Stack<Tuple<int, string, string>> from, Stack<Tuple<int, string, string>> to, bool again)
        {
            if (from.Count == 0 || ReadOnly) return;
            var c = from.Pop();
            undoing = true;
            Select(c.Item1, (again ? c.Item2 : c.Item3).Length);
            SelectedText = again ? c.Item3 : c.Item2;
            undoing = false;
            to.Push(c);
        }

        protected override void OnSelectionChanged(EventArgs e)
        {
            base.OnSelectionChanged(e);
            if (coloring) return;
            Caret.OnPositionChanged();
            SelectionManager.OnSelectionChanged();
        }

        protected override void OnVScroll(EventArgs e)
        {
            base.OnVScroll(e);
            MotherTextAreaControl.OnScroll();
        }

        // A double click selects the word under the mouse alone (letters, digits and '_'), not the
        // blanks, commas and line end the box's own word selection takes with it.
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (e.Button != MouseButtons.Left || e.Clicks != 2) return;
            string text = Text;
            Func<int, bool> inWord = i => i >= 0 && i < text.Length && (char.IsLetterOrDigit(text[i]) || text[i] == '_');
            int start = GetCharIndexFromPosition(e.Location), end = start;
            while (inWord(start - 1)) start--;
            while (inWord(end)) end++;
            if (end > start) Select(start, end - start);
        }

        protected override void OnMouseHover(EventArgs e)
        {
            base.OnMouseHover(e);
            Point p = PointToClient(Cursor.Position);
            int index = GetCharIndexFromPosition(p);
            // InDocument is true here whenever the box holds any text.
            // RichTextBox.GetCharIndexFromPosition gives the nearest character even to the right
            // of a line's end or below the last line, so a hover anywhere reports a place in the
            // text. ICSharpCode.TextEditor instead marks a hover below the last line as not in the
            // document.
            ToolTipRequest?.Invoke(this, new ToolTipRequestEventArgs(p, Doc.OffsetToPosition(Doc.FromBox(index)), TextLength > 0));
        }

        /// <summary>Colours the whole text by the syntax definition, keeping the selection.</summary>
        internal void Recolor()
        {
            if (Highlighting == null || IsDisposed) return;
            coloring = true;
            int start = SelectionStart, length = SelectionLength;
            try
            {
                SelectAll();
                SelectionColor = ForeColor;
                string text = Text;
                int lineStart = 0;
                // Each line is coloured on its own, and only keywords, digits and comments that
                // run to the end of the line get a colour. ICSharpCode.TextEditor also colours the
                // spans of the syntax definition, such as strings and block comments that may
                // cover several lines, and this stub leaves those in the plain colour.
                foreach (string line in text.Split('\n'))
                {
                    int comment = line.Length;
                    Color commentColor = ForeColor;
                    foreach (var span in Highlighting.LineSpans)
                    {
                        int at = line.IndexOf(span.Item1, StringComparison.Ordinal);
                        if (at >= 0 && at < comment) { comment = at; commentColor = span.Item2; }
                    }
                    int i = 0;
                    while (i < comment)
                    {
                        if (Highlighting.Delimiters.IndexOf(line[i]) >= 0) { i++; continue; }
                        int w = i;
                        while (i < comment && Highlighting.Delimiters.IndexOf(line[i]) < 0) i++;
                        string word = line.Substring(w, i - w);
                        if (Highlighting.TryGetKeyword(word, out Color c)) Colour(lineStart + w, word.Length, c);
                        else if (Highlighting.DigitsColor.HasValue && char.IsDigit(word[0])) Colour(lineStart + w, word.Length, Highlighting.DigitsColor.Value);
                    }
                    if (comment < line.Length) Colour(lineStart + comment, line.Length - comment, commentColor);
                    lineStart += line.Length + 1;
                }
            }
            finally
            {
                Select(start, length);
                coloring = false;
            }
        }

        void Colour(int start, int length, Color color)
        {
            Select(start, length);
            SelectionColor = color;
        }
    }

    /// <summary>The text area with its document, caret and selection; JumpTo moves to a line.</summary>
    public class TextAreaControl : Panel
    {
        internal TextAreaControl(TextEditorControl owner)
        {
            MotherTextEditorControl = owner;
            TextArea = new TextArea(this) { Dock = DockStyle.Fill };
            Controls.Add(TextArea);
        }

        public TextEditorControl MotherTextEditorControl { get; }
        public TextArea TextArea { get; }
        public Caret Caret => TextArea.Caret;
        public IDocument Document => TextArea.Document;
        public SelectionManager SelectionManager => TextArea.SelectionManager;

        public new event EventHandler Scroll;
        internal void OnScroll() => Scroll?.Invoke(this, EventArgs.Empty);

        /// <summary>Goes to a line, at its first character that is not blank.</summary>
        public void JumpTo(int line)
        {
            line = Math.Max(0, Math.Min(line, Document.TotalNumberOfLines - 1));
            string text = Document.GetText(Document.GetLineSegment(line).Offset, Document.GetLineSegment(line).Length);
            JumpTo(line, text.Length - text.TrimStart().Length);
        }

        public void JumpTo(int line, int column)
        {
            TextArea.Focus();
            SelectionManager.ClearSelection();
            Caret.Position = new TextLocation(column, line);
            TextArea.ScrollToCaret();
        }
    }

    /// <summary>The editor: one text area, its document and its settings.</summary>
    public class TextEditorControl : UserControl
    {
        public TextEditorControl()
        {
            ActiveTextAreaControl = new TextAreaControl(this) { Dock = DockStyle.Fill };
            Controls.Add(ActiveTextAreaControl);
        }

        public TextAreaControl ActiveTextAreaControl { get; }
        public IDocument Document => ActiveTextAreaControl.Document;
        TextArea Area => ActiveTextAreaControl.TextArea;

        public override string Text
        {
            get => Document.TextContent;
            set { Area.Text = (value ?? "").Replace("\r\n", "\n"); Area.ClearUndo(); }
        }

        public override Font Font { get => Area.Font; set { base.Font = value; Area.Font = value; } }
        public System.Text.Encoding Encoding { get; set; } = System.Text.Encoding.UTF8;
        public bool EnableUndo => Area.CanUndo;
        public bool EnableRedo => Area.CanRedo;
        /// <summary>
        /// IsIconBarVisible is only stored in this stub and nothing reads it, so no icon bar
        /// appears. In ICSharpCode.TextEditor, setting it shows or hides the margin where bookmark
        /// icons are drawn.
        /// </summary>
        public bool IsIconBarVisible { get; set; }
        /// <summary>
        /// LineViewerStyle is only stored in this stub and changes nothing on screen. In
        /// ICSharpCode.TextEditor, LineViewerStyle.FullRow highlights the whole row of the caret's
        /// line.
        /// </summary>
        public LineViewerStyle LineViewerStyle { get; set; }
        public bool IsReadOnly { get => Document.ReadOnly; set => Document.ReadOnly = value; }

        public void Undo() => Area.Undo();
        public void Redo() => Area.Redo();

        public void BeginUpdate() => Area.UpdateLevel++;

        public void EndUpdate()
        {
            if (Area.UpdateLevel > 0) Area.UpdateLevel--;
            if (Area.UpdateLevel == 0) Area.Recolor();
        }

        /// <summary>Colours the text by the syntax definition of that name (HighlightingManager).</summary>
        public void SetHighlighting(string name)
        {
            Area.Highlighting = HighlightingManager.Manager.FindHighlighter(name);
            Area.Recolor();
        }
    }
}

namespace ICSharpCode.TextEditor.Document
{
    public interface ISelection
    {
        int Offset { get; }
        int Length { get; }
        TextLocation StartPosition { get; }
        TextLocation EndPosition { get; }
        string SelectedText { get; }
    }

    public class DefaultSelection : ISelection
    {
        internal DefaultSelection(IDocument document, int offset, int length)
        {
            Offset = offset; Length = length;
            StartPosition = document.OffsetToPosition(offset);
            EndPosition = document.OffsetToPosition(offset + length);
            SelectedText = document.GetText(offset, length);
        }
        public int Offset { get; }
        public int Length { get; }
        public TextLocation StartPosition { get; }
        public TextLocation EndPosition { get; }
        public string SelectedText { get; }
    }

    /// <summary>The selection of a TextArea, in document offsets; SelectedText is "" when there is none.</summary>
    public class SelectionManager
    {
        readonly TextArea area;
        internal SelectionManager(TextArea area) { this.area = area; }
        public event EventHandler SelectionChanged;
        internal void OnSelectionChanged() => SelectionChanged?.Invoke(this, EventArgs.Empty);

        public string SelectedText => (area.SelectedText ?? "").Replace("\n", "\r\n");
        public bool HasSomethingSelected => area.SelectionLength > 0;

        public List<ISelection> SelectionCollection
        {
            get
            {
                var list = new List<ISelection>();
                if (HasSomethingSelected)
                {
                    int start = area.Doc.FromBox(area.SelectionStart);
                    list.Add(new DefaultSelection(area.Document, start, area.Doc.FromBox(area.SelectionStart + area.SelectionLength) - start));
                }
                return list;
            }
        }

        public void ClearSelection() => area.SelectionLength = 0;

        public void SetSelection(TextLocation startPosition, TextLocation endPosition)
        {
            int a = area.Doc.ToBox(area.Doc.PositionToOffset(startPosition));
            int b = area.Doc.ToBox(area.Doc.PositionToOffset(endPosition));
            area.Select(Math.Min(a, b), Math.Abs(b - a));
        }

        public void RemoveSelectedText()
        {
            if (!area.ReadOnly && HasSomethingSelected) area.SelectedText = "";
        }
    }
}

namespace ICSharpCode.TextEditor.Actions
{
    public interface IEditAction
    {
        void Execute(TextArea textArea);
    }

    /// <summary>Sets or clears the bookmark of the caret's line.</summary>
    public class ToggleBookmark : IEditAction
    {
        public void Execute(TextArea textArea) => textArea.Document.BookmarkManager.ToggleMarkAt(textArea.Caret.Position);
    }

    public class SelectWholeDocument : IEditAction
    {
        public void Execute(TextArea textArea) => textArea.SelectAll();
    }

    /// <summary>Rewrites the selected text by a rule and leaves the result selected.</summary>
    public abstract class AbstractSelectionFormatAction : IEditAction
    {
        protected abstract string Convert(string text);

        public void Execute(TextArea textArea)
        {
            if (textArea.ReadOnly || textArea.SelectionLength == 0) return;
            int start = textArea.SelectionStart;
            string text = Convert(textArea.SelectedText);
            textArea.SelectedText = text;
            textArea.Select(start, text.Length);
        }
    }

    public class ToUpperCase : AbstractSelectionFormatAction
    {
        protected override string Convert(string text) => text.ToUpperInvariant();
    }

    public class ToLowerCase : AbstractSelectionFormatAction
    {
        protected override string Convert(string text) => text.ToLowerInvariant();
    }

    /// <summary>The first letter of each word in capitals.</summary>
    public class CapitalizeAction : AbstractSelectionFormatAction
    {
        protected override string Convert(string text)
        {
            var c = text.ToCharArray();
            for (int i = 0; i < c.Length; i++)
                if (char.IsLetter(c[i]) && (i == 0 || !char.IsLetterOrDigit(c[i - 1]))) c[i] = char.ToUpperInvariant(c[i]);
            return new string(c);
        }
    }

    /// <summary>A tab before each selected line.</summary>
    public class IndentSelection : AbstractSelectionFormatAction
    {
        /// <summary>
        /// The tab goes in at the start of the selection, which may be in the middle of a line, and
        /// after each newline inside it; trailing newlines are kept without a tab after them. With
        /// nothing selected the base class does nothing. ICSharpCode.TextEditor indents the whole
        /// lines the selection touches, using the editor's indentation setting.
        /// </summary>
        protected override string Convert(string text) => "\t" + text.TrimEnd('\n').Replace("\n", "\n\t") + text.Substring(text.TrimEnd('\n').Length);
    }
}
