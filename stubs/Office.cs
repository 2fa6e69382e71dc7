// Stand-in for Office's command bars (Office.dll, namespace Microsoft.Office.Core) as the add-in and the Excel stand-in
// call them: named bars of buttons with Caption, TooltipText, Enabled and a Click event; Execute raises Click.
// CommandBarsClass.Changed tells a window (OutlookWindows.cs) to redraw its tool strips.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Core
{
    public enum MsoBarPosition { msoBarTop }
    public enum MsoControlType { msoControlButton }
    public enum MsoButtonStyle { msoButtonIconAndCaption }
    public delegate void _CommandBarButtonEvents_ClickEventHandler(CommandBarButton Ctrl, ref bool CancelDefault);

    public interface CommandBars
    {
        int Count { get; }
        CommandBar this[object Index] { get; }
        CommandBar Add(object Name = null, object Position = null, object MenuBar = null, object Temporary = null);
    }
    public interface CommandBar { string Name { get; } bool Visible { get; set; } CommandBarControls Controls { get; } void Delete(); }
    public interface CommandBarControls
    {
        int Count { get; }
        CommandBarControl this[object Index] { get; }
        CommandBarControl Add(object Type = null, object Id = null, object Parameter = null, object Before = null, object Temporary = null);
    }
    public interface CommandBarControl
    {
        string Caption { get; set; }
        string TooltipText { get; set; }
        bool Enabled { get; set; }
        string Tag { get; set; }
        string OnAction { get; set; }
        void Execute();
    }
    public interface CommandBarButton : CommandBarControl
    {
        int FaceId { get; set; }
        MsoButtonStyle Style { get; set; }
        event _CommandBarButtonEvents_ClickEventHandler Click;
    }

    public class CommandBarsClass : CommandBars
    {
        internal readonly List<CommandBarClass> Bars = new List<CommandBarClass>();
        /// <summary>Raised when a bar or button is added, removed or changed.</summary>
        public event EventHandler Changed;
        internal void OnChanged() => Changed?.Invoke(this, EventArgs.Empty);
        public int Count => Bars.Count;
        /// <summary>By name (ArgumentException when there is none) or 1-based index.</summary>
        public CommandBar this[object Index] => Index is string s
            ? Bars.FirstOrDefault(b => b.Name == s) ?? throw new ArgumentException("There is no command bar named \"" + s + "\".")
            : Bars[Convert.ToInt32(Index) - 1];
        /// <summary>A new bar is hidden until Visible is set.</summary>
        public CommandBar Add(object Name = null, object Position = null, object MenuBar = null, object Temporary = null)
        {
            // Only Name is read here. Position, MenuBar and Temporary are ignored, whereas Office
            // uses them to place the bar, to let it replace the menu bar and to drop it when the
            // host closes.
            var n = Name as string ?? "Custom " + (Count + 1);
            if (Bars.Any(b => b.Name == n)) throw new ArgumentException("A command bar named \"" + n + "\" already exists.");
            var bar = new CommandBarClass(this, n);
            Bars.Add(bar);
            OnChanged();
            return bar;
        }
    }

    public class CommandBarClass : CommandBar, CommandBarControls
    {
        internal readonly CommandBarsClass Owner;
        internal readonly List<CommandBarButtonClass> Buttons = new List<CommandBarButtonClass>();
        bool visible;
        internal CommandBarClass(CommandBarsClass owner, string name) { Owner = owner; Name = name; }
        public string Name { get; }
        public bool Visible { get => visible; set { visible = value; Owner.OnChanged(); } }
        public CommandBarControls Controls => this;
        public void Delete() { Owner.Bars.Remove(this); Owner.OnChanged(); }

        public int Count => Buttons.Count;
        /// <summary>By caption (case and '&amp;' ignored; ArgumentException when there is none) or 1-based index.</summary>
        public CommandBarControl this[object Index] => Index is string s
            ? Buttons.FirstOrDefault(b => string.Equals(b.Caption.Replace("&", ""), s.Replace("&", ""), StringComparison.OrdinalIgnoreCase))
              ?? throw new ArgumentException("There is no control \"" + s + "\" on the command bar \"" + Name + "\".")
            : Buttons[Convert.ToInt32(Index) - 1];
        public CommandBarControl Add(object Type = null, object Id = null, object Parameter = null, object Before = null, object Temporary = null)
        {
            // Type, Id, Parameter, Before and Temporary are all ignored, so every call appends a
            // plain button at the end. Office instead creates the requested control type, copies a
            // built-in control for an Id and inserts before the Before index.
            var b = new CommandBarButtonClass(this);
            Buttons.Add(b);
            Owner.OnChanged();
            return b;
        }
    }

    public class CommandBarButtonClass : CommandBarButton
    {
        readonly CommandBarClass bar;
        string caption = "", tip = "";
        bool enabled = true;
        internal CommandBarButtonClass(CommandBarClass b) { bar = b; }
        public event _CommandBarButtonEvents_ClickEventHandler Click;
        public string Caption { get => caption; set { caption = value ?? ""; bar.Owner.OnChanged(); } }
        public string TooltipText { get => tip; set { tip = value ?? ""; bar.Owner.OnChanged(); } }
        public bool Enabled { get => enabled; set { enabled = value; bar.Owner.OnChanged(); } }
        public string Tag { get; set; } = "";
        public string OnAction { get; set; } = "";
        public int FaceId { get; set; }
        public MsoButtonStyle Style { get; set; }
        /// <summary>Raises Click, as a user's click does; a disabled button refuses.</summary>
        public void Execute()
        {
            if (!enabled) throw new COMException("The control \"" + caption + "\" is disabled.", -2147467259);
            // Only Click handlers run here; unlike Office, the macro named in OnAction is never
            // started.
            bool cancel = false;
            Click?.Invoke(this, ref cancel);
        }
    }
}
