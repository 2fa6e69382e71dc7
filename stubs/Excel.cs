// Stand-in for Microsoft Excel's object model (Microsoft.Office.Interop.Excel), as the "Export Selection" button,
// the timeline report and the hours graphs call it. Workbooks keep their cells in memory; Open names a workbook
// after the file and does not read it. The "Edit" bar's "Paste" puts the clipboard's tab-separated text at A1 of
// the active sheet. Visible = True shows a plain grid window of every sheet (cells shaded by ColorIndex, a chart
// named by its type and source range) and writes the cells to standard output.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using Microsoft.Office.Core;
using WF = System.Windows.Forms;

namespace Microsoft.Office.Interop.Excel
{
    public enum Constants { xlSolid = 1 }
    public enum XlChartType { xlColumnClustered }

    // An interface so that `New Excel.Application` works, as with the real library (COM activation fails here).
    [ComImport, Guid("513251d3-ba07-46ed-b2b4-438e622f1baf"), CoClass(typeof(ApplicationClass))]
    public interface Application
    {
        bool Visible { set; }
        Workbooks Workbooks { get; }
        Range Cells { get; }
        CommandBars CommandBars { get; }
    }

    public class ApplicationClass : Application
    {
        readonly CommandBars bars = new CommandBarsClass();
        WF.Form window;
        internal int Changes;
        int shown = -1;

        public ApplicationClass()
        {
            Workbooks = new Workbooks(this);
            var paste = (CommandBarButton)bars.Add("Edit", MsoBarPosition.msoBarTop, Type.Missing, false)
                .Controls.Add(MsoControlType.msoControlButton, Type.Missing, Type.Missing, Type.Missing, false);
            paste.Caption = "Paste";
            paste.Click += (CommandBarButton c, ref bool cancel) => Paste();
        }

        public Workbooks Workbooks { get; }
        public CommandBars CommandBars => bars;
        public Range Cells => ActiveSheet.Cells;

        Worksheet ActiveSheet
        {
            get
            {
                var b = Workbooks.List.LastOrDefault();
                if (b == null) throw new COMException("No workbook is open.");
                // The active sheet here is the first worksheet of the most recently added
                // workbook; Excel tracks whichever sheet was last activated, so a chart or a later
                // sheet never becomes active in this stub.
                return b.Sheets.List.OfType<Worksheet>().First();
            }
        }

        void Paste()
        {
            string text = WF.Clipboard.GetText();
            if (string.IsNullOrEmpty(text)) return;
            var lines = text.Replace("\r\n", "\n").TrimEnd('\n').Split('\n');
            var ws = ActiveSheet;
            for (int r = 0; r < lines.Length; r++)
            {
                // Each field is stored as a string, where Excel would turn numbers and dates into
                // values.
                var f = lines[r].Split('\t');
                for (int c = 0; c < f.Length; c++)
                    if (f[c].Length > 0) ws.Cells[r + 1, c + 1].Value = f[c];
            }
        }

        public bool Visible
        {
            set
            {
                if (!value) { window?.Hide(); return; }
                foreach (var b in Workbooks.List) foreach (var s in b.Sheets.List) Console.WriteLine(Dump(b, s));
                if (window == null || window.IsDisposed) window = MakeWindow();
                window.Show();
                Redraw();
            }
        }

        static string Dump(Workbook b, object sheet)
        {
            var ch = sheet as Chart;
            if (ch != null) return "Excel " + b.Name + "!" + ch.Describe().Replace(Environment.NewLine, "; ");
            var ws = (Worksheet)sheet;
            var lines = ws.Data.OrderBy(k => k.Key.Item1).ThenBy(k => k.Key.Item2).GroupBy(k => k.Key.Item1)
                .Select(g => "  " + string.Join("  ", g.Select(k => Range.Col(k.Key.Item2) + k.Key.Item1 + "=" + k.Value.Text
                    + (k.Value.ColorIndex != null ? " [colour " + k.Value.ColorIndex + "]" : ""))));
            return "Excel " + b.Name + "!" + ws.Name + ":" + string.Concat(lines.Select(l => Environment.NewLine + l));
        }

        WF.Form MakeWindow()
        {
            var f = new WF.Form { Text = "Excel", Size = new Size(900, 600) };
            f.Controls.Add(new WF.TabControl { Dock = WF.DockStyle.Fill });
            var t = new WF.Timer { Interval = 300, Enabled = true };
            t.Tick += (s, e) => { if (shown != Changes) Redraw(); };
            f.FormClosed += (s, e) => t.Dispose();
            return f;
        }

        void Redraw()
        {
            shown = Changes;
            var tabs = (WF.TabControl)window.Controls[0];
            int sel = tabs.SelectedIndex;
            tabs.TabPages.Clear();
            foreach (var b in Workbooks.List)
                foreach (var s in b.Sheets.List)
                {
                    var page = new WF.TabPage(b.Name + " " + (s is Chart ? ((Chart)s).Name : ((Worksheet)s).Name));
                    page.Controls.Add(s is Chart ? new WF.Label { Dock = WF.DockStyle.Fill, Text = ((Chart)s).Describe(), Padding = new WF.Padding(10) }
                        : Grid((Worksheet)s));
                    tabs.TabPages.Add(page);
                }
            if (sel >= 0 && sel < tabs.TabCount) tabs.SelectedIndex = sel;
            window.Text = "Excel - " + string.Join(", ", Workbooks.List.Select(b => b.Name));
        }

        static readonly Color[] Palette = { Color.Black, Color.White, Color.Red, Color.Lime, Color.Blue, Color.Yellow, Color.Magenta, Color.Cyan };

        static WF.Control Grid(Worksheet ws)
        {
            var g = new WF.DataGridView { Dock = WF.DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, RowHeadersWidth = 50 };
            int rows = Math.Max(20, ws.Data.Keys.Select(k => k.Item1).DefaultIfEmpty().Max());
            int cols = Math.Max(8, ws.Data.Keys.Select(k => k.Item2).DefaultIfEmpty().Max());
            for (int c = 1; c <= cols; c++) g.Columns.Add(Range.Col(c), Range.Col(c));
            g.Rows.Add(rows);
            for (int r = 1; r <= rows; r++) g.Rows[r - 1].HeaderCell.Value = r.ToString();
            foreach (var k in ws.Data)
            {
                var cell = g.Rows[k.Key.Item1 - 1].Cells[k.Key.Item2 - 1];
                cell.Value = k.Value.Text;
                if (k.Value.ColorIndex != null)
                {
                    int i = Convert.ToInt32(k.Value.ColorIndex);
                    cell.Style.BackColor = i >= 1 && i <= Palette.Length ? Palette[i - 1] : Color.LightGray;
                }
            }
            return g;
        }
    }

    public class Workbooks
    {
        readonly ApplicationClass app;
        internal readonly List<Workbook> List = new List<Workbook>();
        int made;
        internal Workbooks(ApplicationClass app) { this.app = app; }

        public Workbook this[object Index] => At(List, Index);
        public Workbook Add() => Put(new Workbook(app, "Book" + ++made));

        public Workbook Open(string Filename)
        {
            if (!File.Exists(Filename)) throw new COMException("'" + Filename + "' could not be found.");
            return Put(new Workbook(app, Path.GetFileName(Filename)));
        }

        Workbook Put(Workbook b) { List.Add(b); app.Changes++; return b; }

        // The 1-based index of Workbooks(1) and Sheets(1).
        internal static T At<T>(List<T> list, object index)
        {
            int i = Convert.ToInt32(index);
            // Only numeric indexes work here, because a name such as "Sheet1" fails in
            // Convert.ToInt32; Excel also looks workbooks and sheets up by name.
            return i >= 1 && i <= list.Count ? list[i - 1] : throw new COMException("Invalid index.");
        }
    }

    public class Workbook
    {
        internal readonly ApplicationClass App;
        internal Workbook(ApplicationClass app, string name)
        {
            App = app; Name = name;
            Sheets = new Sheets();
            Sheets.List.Add(new Worksheet(this, "Sheet1"));
            Charts = new Charts(this);
        }
        public string Name { get; }
        public Sheets Sheets { get; }
        public Charts Charts { get; }
    }

    // The workbook's worksheets and chart sheets, in order; a chart sheet is added at the end.
    public class Sheets
    {
        internal readonly List<object> List = new List<object>();
        public object this[object Index] => Workbooks.At(List, Index);
    }

    public class Charts
    {
        readonly Workbook book;
        internal Charts(Workbook book) { this.book = book; }

        public Chart Add()
        {
            // The chart sheet goes to the end of the sheets, whereas Excel's Charts.Add with no
            // arguments inserts it before the active sheet; the name counts only chart sheets, so
            // the first is Chart1.
            var c = new Chart(book, "Chart" + (book.Sheets.List.OfType<Chart>().Count() + 1));
            book.Sheets.List.Add(c);
            book.App.Changes++;
            return c;
        }
    }

    public class Chart
    {
        readonly Workbook book;
        XlChartType type = XlChartType.xlColumnClustered;
        Range source;
        internal Chart(Workbook book, string name) { this.book = book; Name = name; }
        public string Name { get; }
        public XlChartType ChartType { set { type = value; book.App.Changes++; } }
        public void SetSourceData(Range Source) { source = Source; book.App.Changes++; }

        // The chart's name, type and range, then the range's rows as it reads them at this moment.
        internal string Describe()
        {
            if (source == null) return Name + ": " + type + ", no data";
            var rows = Enumerable.Range(source.R1, source.R2 - source.R1 + 1).Select(r => string.Join("  ",
                Enumerable.Range(source.C1, source.C2 - source.C1 + 1).Select(c => source.Sheet.Find(r, c)?.Text ?? "")));
            return Name + ": " + type + " of " + source.Address + Environment.NewLine + string.Join(Environment.NewLine, rows);
        }
    }

    public class Worksheet
    {
        internal readonly Dictionary<Tuple<int, int>, CellData> Data = new Dictionary<Tuple<int, int>, CellData>();
        internal readonly Workbook Book;
        internal Worksheet(Workbook book, string name) { Book = book; Name = name; }
        public string Name { get; }
        public Range Cells => new Range(this, 1, 1, 1048576, 16384);

        // Range(Cells(1, 1), Cells(5, 2)): the block the two ranges span.
        public Range Range(object Cell1, object Cell2)
        {
            // Both arguments must already be Range objects: an address string such as "A1" fails
            // the cast here, though Excel accepts it.
            Range a = (Range)Cell1, b = (Range)Cell2;
            return new Range(this, Math.Min(a.R1, b.R1), Math.Min(a.C1, b.C1), Math.Max(a.R2, b.R2), Math.Max(a.C2, b.C2));
        }

        internal CellData Find(int r, int c) { CellData d; Data.TryGetValue(Tuple.Create(r, c), out d); return d; }
        internal CellData Get(int r, int c) => Find(r, c) ?? (Data[Tuple.Create(r, c)] = new CellData());
    }

    internal class CellData
    {
        public object Value, ColorIndex, Pattern;
        public string NumberFormat;

        public string Text
        {
            get
            {
                // The number format is used as a .NET format string, not Excel's format language:
                // each m becomes M (month) unless the format holds an h, so "d/m/yyyy" becomes
                // "d/M/yyyy" while "hh:mm" keeps minutes; Excel tells month from minute by
                // position instead.
                var f = NumberFormat == null ? null : NumberFormat.Contains("h") ? NumberFormat : NumberFormat.Replace('m', 'M');
                if (f != null && Value is IFormattable) return ((IFormattable)Value).ToString(f, System.Globalization.CultureInfo.InvariantCulture);
                if (Value is DateTime) return ((DateTime)Value).TimeOfDay == TimeSpan.Zero ? ((DateTime)Value).ToShortDateString() : Value.ToString();
                return Convert.ToString(Value);
            }
        }
    }

    public class Range
    {
        internal readonly Worksheet Sheet;
        internal readonly int R1, C1, R2, C2;

        internal Range(Worksheet sheet, int r1, int c1, int r2, int c2)
        {
            Sheet = sheet; R1 = Math.Min(r1, r2); C1 = Math.Min(c1, c2); R2 = Math.Max(r1, r2); C2 = Math.Max(c1, c2);
        }

        // The cell at (row, column) counted from this range's top left, as in Cells(1, 2).
        public Range this[object RowIndex, object ColumnIndex]
        {
            get
            {
                int r = R1 + Convert.ToInt32(RowIndex) - 1, c = C1 + Convert.ToInt32(ColumnIndex) - 1;
                if (r < 1 || c < 1) throw new COMException("Bad cell index.");
                return new Range(Sheet, r, c, r, c);
            }
        }

        /// <summary>
        /// Every cell of the range gets the same object, so a two-dimensional array is stored whole
        /// in each cell, whereas Excel spreads the array's items across the cells; this property
        /// cannot be read in the stub.
        /// </summary>
        public object Value { set { Each(d => d.Value = value); } }
        // The top left cell's value, a date as its serial number, as Excel gives it.
        public object Value2 { get { var v = First?.Value; return v is DateTime ? ((DateTime)v).ToOADate() : v; } }
        public object NumberFormat { set { Each(d => d.NumberFormat = Convert.ToString(value)); } }
        public Interior Interior => new Interior(this);

        internal void Each(Action<CellData> act)
        {
            for (int r = R1; r <= R2; r++) for (int c = C1; c <= C2; c++) act(Sheet.Get(r, c));
            Sheet.Book.App.Changes++;
        }

        internal CellData First => Sheet.Find(R1, C1);
        internal string Address => Sheet.Name + "!" + Col(C1) + R1 + (R1 == R2 && C1 == C2 ? "" : ":" + Col(C2) + R2);

        internal static string Col(int c)
        {
            string s = "";
            for (; c > 0; c = (c - 1) / 26) s = (char)('A' + (c - 1) % 26) + s;
            return s;
        }
    }

    public class Interior
    {
        readonly Range range;
        internal Interior(Range range) { this.range = range; }
        public object ColorIndex { set { range.Each(d => d.ColorIndex = value); } }
        public object Pattern { set { range.Each(d => d.Pattern = value); } }
    }
}
