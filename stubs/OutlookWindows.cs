// Stand-in for Outlook's windows (see Outlook.cs): the explorer (folder tree; the current folder's items with subject,
// from, sent, importance and user properties, multi-select = Selection; the current view's name; a tool strip per visible
// command bar), the inspector that Display() opens, and NameSpace.PickFolder's folder dialog. The explorer and the
// inspector write a line of what they show to standard output.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Microsoft.Office.Core;

namespace Microsoft.Office.Interop.Outlook
{
    /// <summary>
    /// Mirrors an ExplorerClass in a WinForms window. Picking a tree node sets CurrentFolder, and
    /// picking list rows refills Sel. Changed events from App and Bars queue at most one Redraw
    /// through BeginInvoke, while the pending flag is set. Redraw rebuilds the tool strips and the
    /// folder tree only when their signature strings change, but rebuilds the item list on every
    /// pass. While Redraw runs, the busy flag keeps its own selection changes from being written
    /// back. Report prints a console line only when that line differs from the last one printed.
    /// InspectorForm and PickFolderDialog reuse the same item headers and tree helpers.
    /// </summary>
    class ExplorerWindow : Form
    {
        readonly ExplorerClass ex;
        readonly TreeView tree = new TreeView { Dock = DockStyle.Fill, HideSelection = false };
        readonly ListView list = new ListView { Dock = DockStyle.Fill, View = System.Windows.Forms.View.Details, FullRowSelect = true, HideSelection = false };
        readonly Label viewName = new Label { Dock = DockStyle.Top, Height = 22, TextAlign = ContentAlignment.MiddleLeft };
        readonly ToolStripStatusLabel status = new ToolStripStatusLabel();
        readonly List<ToolStrip> strips = new List<ToolStrip>();
        bool busy, pending, reporting;
        string barsShown, treeShown, lastLine;

        internal ExplorerWindow(ExplorerClass e)
        {
            ex = e;
            Size = new Size(1100, 650);
            var split = new SplitContainer { Dock = DockStyle.Fill };
            split.Panel1.Controls.Add(tree);
            split.Panel2.Controls.Add(list);
            split.Panel2.Controls.Add(viewName);
            var bar = new StatusStrip();
            bar.Items.Add(status);
            Controls.Add(split);
            Controls.Add(bar);
            tree.AfterSelect += (s, a) => { if (!busy && a.Node.Tag is FolderClass f) ex.CurrentFolder = f; };
            list.SelectedIndexChanged += (s, a) =>
            {
                if (busy) return;
                ex.Sel.Clear();
                ex.Sel.AddRange(list.SelectedItems.Cast<ListViewItem>().Select(i => (ItemClass)i.Tag));
                if (!reporting) { reporting = true; BeginInvoke(new Action(Report)); }
            };
            list.DoubleClick += (s, a) => { if (list.FocusedItem?.Tag is ItemClass i) i.Display(); };
            ex.App.Changed += Later;
            ex.Bars.Changed += Later;
            FormClosed += (s, a) => { ex.App.Changed -= Later; ex.Bars.Changed -= Later; ex.Closed = true; };
            Load += (s, a) => { split.SplitterDistance = 260; Redraw(); };
        }

        void Later(object sender, EventArgs e)
        {
            if (pending || IsDisposed || !IsHandleCreated) return;
            pending = true;
            BeginInvoke(new Action(Redraw));
        }

        internal static void AddNodes(TreeNodeCollection nodes, IEnumerable<FolderClass> folders)
        {
            foreach (var f in folders)
            {
                var n = nodes.Add(f.Name);
                n.Tag = f;
                AddNodes(n.Nodes, f.Subs);
            }
        }
        internal static TreeNode NodeOf(TreeNodeCollection nodes, FolderClass f) =>
            nodes.Cast<TreeNode>().Select(n => n.Tag == f ? n : NodeOf(n.Nodes, f)).FirstOrDefault(n => n != null);
        static IEnumerable<FolderClass> All(IEnumerable<FolderClass> fs) => fs.SelectMany(f => new[] { f }.Concat(All(f.Subs)));

        void Redraw()
        {
            pending = false;
            if (IsDisposed) return;
            busy = true;
            try
            {
                var cur = (FolderClass)ex.CurrentFolder;
                Text = cur.Name + " - Outlook";
                var bars = ex.Bars.Bars.Where(b => b.Visible).ToList();
                var sig = string.Join("|", bars.Select(b => b.Name + ":" + string.Join(",", b.Buttons.Select(c => c.Caption + c.TooltipText + c.Enabled + System.Runtime.CompilerServices.RuntimeHelpers.GetHashCode(c)))));
                if (sig != barsShown)
                {
                    barsShown = sig;
                    foreach (var t in strips) { Controls.Remove(t); t.Dispose(); }
                    strips.Clear();
                    foreach (var b in Enumerable.Reverse(bars))
                    {
                        var ts = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden };
                        ts.Items.Add(new ToolStripLabel(b.Name) { ForeColor = Color.DimGray });
                        ts.Items.Add(new ToolStripSeparator());
                        foreach (var c in b.Buttons)
                        {
                            var tb = new ToolStripButton(c.Caption) { ToolTipText = c.TooltipText, Enabled = c.Enabled };
                            tb.Click += (s, a) => c.Execute();
                            ts.Items.Add(tb);
                        }
                        Controls.Add(ts);
                        strips.Add(ts);
                    }
                }
                var folders = string.Join("|", All(ex.App.Stores).Select(f => f.FolderPath));
                if (folders != treeShown)
                {
                    treeShown = folders;
                    tree.BeginUpdate();
                    tree.Nodes.Clear();
                    AddNodes(tree.Nodes, ex.App.Stores);
                    tree.ExpandAll();
                    tree.EndUpdate();
                }
                tree.SelectedNode = NodeOf(tree.Nodes, cur);

                ex.Prune();
                var items = cur.List.ToList();
                var cols = ApplicationClass.Columns(items);
                list.BeginUpdate();
                list.Items.Clear();
                list.Columns.Clear();
                foreach (var c in cols) list.Columns.Add(c, c == "Subject" ? 260 : 110);
                foreach (var i in items)
                {
                    var row = new ListViewItem(ApplicationClass.Row(i, cols)) { Tag = i, Selected = ex.Sel.Contains(i) };
                    if (i.Importance == OlImportance.olImportanceHigh) row.ForeColor = Color.DarkRed;
                    list.Items.Add(row);
                }
                list.EndUpdate();
                viewName.Text = "  " + cur.FolderPath + "    View: " + cur.CurrentView;
            }
            finally { busy = false; }
            Report();
        }

        void Report()
        {
            reporting = false;
            if (IsDisposed) return;
            var cur = (FolderClass)ex.CurrentFolder;
            status.Text = cur.List.Count + " items, " + ex.Sel.Count + " selected" + (ex.App.Offline ? "   (offline)" : "");
            var line = "[Explorer] " + cur.FolderPath + " | view " + cur.CurrentView + " | " + cur.List.Count + " items | selected: "
                + string.Join("; ", ex.Sel.Select(i => i.Subject)) + " | bars: "
                + string.Join("; ", ex.Bars.Bars.Where(b => b.Visible).Select(b => b.Name + " [" + string.Join(", ", b.Buttons.Select(c => c.Caption + (c.Enabled ? "" : " (disabled)"))) + "]"));
            if (line != lastLine) Console.WriteLine(lastLine = line);
        }
    }

    class InspectorForm : Form
    {
        internal InspectorForm(ItemClass item)
        {
            var head = item.Headers();
            var body = item.Body;
            Text = (item.Subject == "" ? "Untitled" : item.Subject) + (item is MailItemClass ? " - Message" : " - Post");
            Size = new Size(720, 520);
            // The inspector here is always a read-only text box, even for an unsent item, unlike
            // Outlook, where an unsent item opens for editing.
            Controls.Add(new TextBox
            {
                SelectionStart = 0, TabStop = false,
                Dock = DockStyle.Fill, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Both, BackColor = SystemColors.Window,
                Text = string.Concat(head.Select(h => h.Item1 + ": " + h.Item2 + "\r\n")) + "\r\n" + body.Replace("\r\n", "\n").Replace("\n", "\r\n"),
            });
            var flat = body.Replace("\r", " ").Replace("\n", " ");
            Console.WriteLine("[Inspector] " + string.Join(" | ", head.Select(h => h.Item1 + ": " + h.Item2)) + " | Body: " + (flat.Length > 200 ? flat.Substring(0, 200) + "..." : flat));
        }
    }

    static class PickFolderDialog
    {
        /// <summary>A modal "Select Folder" dialog over all stores, starting at the explorer's folder; Cancel gives null.</summary>
        internal static FolderClass Pick(ApplicationClass app)
        {
            using (var f = new Form { Text = "Select Folder", Size = new Size(360, 460), StartPosition = FormStartPosition.CenterScreen, MinimizeBox = false, MaximizeBox = false, ShowInTaskbar = false })
            {
                var tree = new TreeView { Dock = DockStyle.Fill, HideSelection = false };
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Enabled = false };
                var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
                var buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 36, FlowDirection = FlowDirection.RightToLeft };
                buttons.Controls.Add(cancel);
                buttons.Controls.Add(ok);
                f.Controls.Add(tree);
                f.Controls.Add(buttons);
                f.AcceptButton = ok;
                f.CancelButton = cancel;
                FolderClass chosen = null;
                tree.AfterSelect += (s, a) => ok.Enabled = (chosen = a.Node?.Tag as FolderClass) != null;
                ExplorerWindow.AddNodes(tree.Nodes, app.Stores);
                tree.ExpandAll();
                tree.SelectedNode = ExplorerWindow.NodeOf(tree.Nodes, (FolderClass)app.ActiveExplorer().CurrentFolder);
                return f.ShowDialog() == DialogResult.OK ? chosen : null;
            }
        }
    }
}
