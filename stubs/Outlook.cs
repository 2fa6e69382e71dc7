// Stand-in for Microsoft Outlook's object model (namespace Microsoft.Office.Interop.Outlook), written from the add-in's
// call sites. ApplicationClass(storeFile) loads an in-memory store from an XML store file (schema: SampleStore.xml) and
// works on it: folders, mail and post items, typed user properties, views, recipients. The explorer, inspector and
// folder-picker windows are in OutlookWindows.cs. Errors are COMExceptions with the codes/messages the add-in tests for.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;
using System.Xml.Linq;
using Microsoft.Office.Core;
using Microsoft.Win32;

namespace Microsoft.Office.Interop.Outlook
{
    public enum OlItemType { olMailItem, olPostItem }
    public enum OlDefaultFolders { olFolderInbox, olFolderOutbox, olFolderSentMail, olPublicFoldersAllPublicFolders }
    public enum OlImportance { olImportanceLow, olImportanceNormal, olImportanceHigh }
    public enum OlBodyFormat { olFormatPlain, olFormatHTML }
    public enum OlUserPropertyType { olText, olNumber, olDateTime }
    public enum OlViewType { olTableView }
    public enum OlViewSaveOption { olViewSaveOptionThisFolderEveryone }

    public interface Application
    {
        Application Application { get; }
        NameSpace Session { get; }
        Explorer ActiveExplorer();
        object CreateItem(OlItemType ItemType);
        NameSpace GetNamespace(string Type);
    }
    public interface NameSpace
    {
        Folders Folders { get; }
        bool Offline { get; }
        MAPIFolder GetDefaultFolder(OlDefaultFolders FolderType);
        MAPIFolder GetFolderFromID(string EntryIDFolder, object EntryIDStore = null);
        object GetItemFromID(string EntryIDItem, object EntryIDStore = null);
        MAPIFolder PickFolder();
        void Logoff();
    }
    public interface Explorer
    {
        CommandBars CommandBars { get; }
        MAPIFolder CurrentFolder { get; set; }
        Selection Selection { get; }
    }
    public interface Selection { int Count { get; } object this[object Index] { get; } }
    public interface MAPIFolder
    {
        Application Application { get; }
        string Name { get; }
        string Description { get; }
        string EntryID { get; }
        string StoreID { get; }
        string FolderPath { get; }
        string FullFolderPath { get; }
        object Parent { get; }
        Folders Folders { get; }
        Items Items { get; }
        Views Views { get; }
        bool InAppFolderSyncObject { get; set; }
        void MoveTo(MAPIFolder DestinationFolder);
    }
    public interface Folders : IEnumerable
    {
        int Count { get; }
        MAPIFolder this[object Index] { get; }
        MAPIFolder Add(string Name, object Type = null);
        void Remove(int Index);
    }
    public interface Items : IEnumerable
    {
        int Count { get; }
        object this[object Index] { get; }
        object Add(object Type = null);
        Items Restrict(string Filter);
        void Sort(string Property, object Descending = null);
    }
    /// <summary>Members mail and post items share.</summary>
    public interface ItemMembers
    {
        string Subject { get; set; }
        string Body { get; set; }
        string HTMLBody { get; set; }
        OlBodyFormat BodyFormat { get; set; }
        OlImportance Importance { get; set; }
        string EntryID { get; }
        string SenderName { get; }
        DateTime SentOn { get; }
        object Parent { get; }
        UserProperties UserProperties { get; }
        void Display(object Modal = null);
        void Save();
        void Delete();
        object Move(MAPIFolder DestFldr);
        MailItem Reply();
        MailItem Forward();
    }
    public interface MailItem : ItemMembers
    {
        string To { get; set; }
        string CC { get; set; }
        string BCC { get; set; }
        bool Sent { get; }
        Recipients Recipients { get; }
        MailItem ReplyAll();
    }
    public interface PostItem : ItemMembers { }
    public interface UserProperties : IEnumerable
    {
        UserProperty this[object Index] { get; }
        UserProperty Add(string Name, OlUserPropertyType Type, object AddToFolderFields = null, object DisplayFormat = null);
        UserProperty Find(string Name, object Custom = null);
    }
    public interface UserProperty { string Name { get; } OlUserPropertyType Type { get; } object Value { get; set; } void Delete(); }
    public interface Views
    {
        int Count { get; }
        View this[object Index] { get; }
        View Add(string Name, OlViewType ViewType, OlViewSaveOption SaveOption = OlViewSaveOption.olViewSaveOptionThisFolderEveryone);
        void Remove(object Index);
    }
    public interface View { string XML { get; set; } void Save(); void Apply(); }
    public interface Recipients { int Count { get; } Recipient Add(string Name); }
    public interface Recipient { string Name { get; } bool Resolve(); void Delete(); }
    public interface AddressLists { AddressList this[object Index] { get; } }
    public interface AddressList { }

    static class Err
    {
        internal const int NotFoundCode = -2147221233;
        internal const string NotFound = "The operation failed. An object could not be found.";
        internal const string Network = "Network problems are preventing connection to the Microsoft Exchange Server computer.";
        internal static COMException Com(string message, int code = -2147467259) => new COMException(message, code);
        internal static T At<T>(IList<T> list, object index)
        {
            int i = Convert.ToInt32(index, CultureInfo.InvariantCulture);
            if (i < 1 || i > list.Count) throw Com("Array index out of bounds.", -2147352565);
            return list[i - 1];
        }
        internal static bool Is(string a, string b) => string.Equals(a, b, StringComparison.OrdinalIgnoreCase);
    }

    /// <summary>The running Outlook over one store file. Changed fires after every change to the store or the explorer.</summary>
    public class ApplicationClass : Application
    {
        internal static ApplicationClass Current;
        internal static readonly DateTime None = new DateTime(4501, 1, 1);
        internal readonly List<FolderClass> Stores = new List<FolderClass>();
        internal readonly List<(string Name, string Address)> People = new List<(string, string)>();
        internal readonly string User;
        internal readonly bool Offline;
        readonly Dictionary<string, object> ids = new Dictionary<string, object>();
        readonly NameSpaceClass ns;
        readonly ExplorerClass explorer;
        public event EventHandler Changed;

        public ApplicationClass(string storeFile)
        {
            var root = XDocument.Load(storeFile).Root;
            User = (string)root.Attribute("user") ?? Environment.UserName;
            Offline = (bool?)root.Attribute("offline") ?? false;
            foreach (var p in root.Elements("Person")) People.Add(((string)p.Attribute("name"), (string)p.Attribute("address") ?? ""));
            foreach (var s in root.Elements("Store")) Stores.Add(LoadFolder(s, null));
            ns = new NameSpaceClass(this);
            explorer = new ExplorerClass(this, Default(OlDefaultFolders.olFolderInbox));
            Current = this;
            const string key = @"Software\Microsoft\Office\11.0\Outlook\Security";
            using (var k = Registry.CurrentUser.CreateSubKey(key))
            {
                var dir = k.GetValue("OutlookSecureTempFolder") as string;
                if (string.IsNullOrEmpty(dir))
                    dir = Path.Combine(Path.GetTempPath(), "OLK" + new Random().Next(0x100, 0xFFF).ToString("X")) + Path.DirectorySeparatorChar;
                Directory.CreateDirectory(dir);
                k.SetValue("OutlookSecureTempFolder", dir);
            }
        }

        public Application Application => this;
        public NameSpace Session => ns;
        public Explorer ActiveExplorer() => explorer;
        public NameSpace GetNamespace(string Type) => Err.Is(Type, "MAPI") ? ns : throw Err.Com("Could not complete the operation. One or more parameter values are not valid.", -2147024809);
        public object CreateItem(OlItemType ItemType) => NewItem(ItemType, Drafts());

        internal FolderClass Mailbox => Stores[0];
        internal FolderClass Drafts() => Mailbox.Subs.FirstOrDefault(f => f.Name == "Drafts") ?? Default(OlDefaultFolders.olFolderInbox);
        internal ItemClass NewItem(OlItemType type, FolderClass folder) =>
            type == OlItemType.olPostItem ? (ItemClass)new PostItemClass(this, folder) : new MailItemClass(this, folder);
        internal void Touch() => Changed?.Invoke(this, EventArgs.Empty);
        /// <summary>A new unique ID, or for what the store file holds one derived from its place, so that it is the same every start.</summary>
        internal static string NewId(string key = null) => "00000000" + (key == null ? Guid.NewGuid().ToString("N")
            : BitConverter.ToString(System.Security.Cryptography.MD5.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(key))).Replace("-", "")).ToUpperInvariant();
        internal string Register(object o, string key = null)
        {
            var id = NewId(key);
            if (ids.ContainsKey(id)) id = NewId();
            ids[id] = o;
            return id;
        }
        internal void Unregister(string id) => ids.Remove(id ?? "");
        internal object Find(string id) => ids.TryGetValue(id ?? "", out var o) ? o : null;

        internal FolderClass Default(OlDefaultFolders type)
        {
            if (type == OlDefaultFolders.olPublicFoldersAllPublicFolders)
            {
                if (Offline) throw Err.Com(Err.Network, -2147221227);
                return Stores.SelectMany(s => s.Subs).FirstOrDefault(f => f.Name == "All Public Folders") ?? throw Err.Com(Err.NotFound, Err.NotFoundCode);
            }
            // Default folders are found in this stub by their English display name among the first
            // store's subfolders, so a mailbox whose Inbox, Outbox or Sent Items has another name
            // gives the not-found error. Outlook finds them by their role, whatever they are
            // called.
            var name = new[] { "Inbox", "Outbox", "Sent Items" }[(int)type];
            return Mailbox.Subs.FirstOrDefault(f => f.Name == name) ?? throw Err.Com(Err.NotFound, Err.NotFoundCode);
        }

        FolderClass LoadFolder(XElement x, FolderClass up)
        {
            var f = new FolderClass(this, up, (string)x.Attribute("name"), true)
            {
                Description = (string)x.Attribute("description") ?? "",
                Special = (bool?)x.Attribute("special") ?? false,
                ReadOnly = (bool?)x.Attribute("readOnly") ?? false,
            };
            foreach (var v in ((string)x.Attribute("views") ?? "Messages").Split(';')) f.ViewList.Add(new ViewClass(f, v));
            f.CurrentView = f.ViewList[0].Name;
            foreach (var c in x.Elements())
                if (c.Name == "Folder") f.Subs.Add(LoadFolder(c, f));
                else if (c.Name == "Mail" || c.Name == "Post") f.List.Add(LoadItem(c, f));
            return f;
        }

        ItemClass LoadItem(XElement x, FolderClass f)
        {
            var it = NewItem(x.Name == "Mail" ? OlItemType.olMailItem : OlItemType.olPostItem, f);
            string A(string n) => (string)x.Attribute(n) ?? "";
            DateTime? D(string s) => s == "" ? (DateTime?)null : DateTime.Parse(s, CultureInfo.InvariantCulture);
            var sent = D(A("sent"));
            it.Subject = A("subject");
            it.SenderName = A("from");
            it.SentOn = sent ?? None;
            it.CreationTime = D(A("created")) ?? sent ?? DateTime.Now;
            it.Importance = A("importance") == "" ? OlImportance.olImportanceNormal : (OlImportance)Enum.Parse(typeof(OlImportance), "olImportance" + A("importance"), true);
            if (x.Element("Html") != null) it.HTMLBody = x.Element("Html").Value; else it.Body = (string)x.Element("Body") ?? "";
            if (it is MailItemClass m) { m.To = A("to"); m.CC = A("cc"); m.BCC = A("bcc"); m.Sent = sent.HasValue; }
            foreach (var p in x.Elements("Prop"))
            {
                var t = (OlUserPropertyType)Enum.Parse(typeof(OlUserPropertyType), "ol" + ((string)p.Attribute("type") ?? "Text"), true);
                var v = (string)p.Attribute("value") ?? "";
                it.UserProperties.Add((string)p.Attribute("name"), t).Value = t == OlUserPropertyType.olText ? v
                    : t == OlUserPropertyType.olNumber ? (object)double.Parse(v, CultureInfo.InvariantCulture) : D(v) ?? None;
            }
            it.InFolder = true;
            it.EntryID = Register(it, f.FolderPath + "\n" + f.List.Count + "\n" + it.Subject);
            return it;
        }

        /// <summary>Columns of the explorer's list and of Edit > Copy: Subject, From, Sent, Importance and the items' user properties.</summary>
        internal static List<string> Columns(IEnumerable<ItemClass> items) =>
            new[] { "Subject", "From", "Sent", "Importance" }.Concat(items.SelectMany(i => i.Props.Select(p => p.Name)).Distinct(StringComparer.OrdinalIgnoreCase)).ToList();
        internal static string[] Row(ItemClass i, List<string> cols) => cols.Select((c, n) =>
            n == 0 ? i.Subject : n == 1 ? i.SenderName : n == 2 ? Text(i.SentOn) : n == 3 ? i.Importance.ToString().Substring(12)
            : Text(i.Props.FirstOrDefault(p => Err.Is(p.Name, c))?.Value)).ToArray();
        internal static string Text(object v) => v is DateTime d ? (d.Year == 4501 ? "None" : d.ToString("g")) : Convert.ToString(v) ?? "";
    }

    public class NameSpaceClass : NameSpace
    {
        readonly ApplicationClass app;
        internal NameSpaceClass(ApplicationClass a) { app = a; }
        public Folders Folders => new FoldersClass(null, app.Stores);
        public bool Offline => app.Offline;
        public MAPIFolder GetDefaultFolder(OlDefaultFolders FolderType) => app.Default(FolderType);
        public MAPIFolder GetFolderFromID(string EntryIDFolder, object EntryIDStore = null) => (FolderClass)Find(EntryIDFolder, EntryIDStore, true);
        public object GetItemFromID(string EntryIDItem, object EntryIDStore = null) => Find(EntryIDItem, EntryIDStore, false);
        public MAPIFolder PickFolder() => PickFolderDialog.Pick(app);
        /// <summary>
        /// Logoff does nothing in this stub; in Outlook it ends the MAPI session.
        /// </summary>
        public void Logoff() { }
        object Find(string id, object store, bool folder)
        {
            var o = app.Find(id);
            var sid = o is FolderClass f ? f.StoreID : (o as ItemClass)?.Folder.StoreID;
            if (o == null || o is FolderClass != folder || (store is string s && s != "" && s != sid)) throw Err.Com(Err.NotFound, Err.NotFoundCode);
            return o;
        }
    }

    /// <summary>The explorer. Tests and the host use CurrentFolder, Select(items) and Window (the form to run).</summary>
    public class ExplorerClass : Explorer
    {
        internal readonly ApplicationClass App;
        internal readonly List<ItemClass> Sel = new List<ItemClass>();
        internal readonly CommandBarsClass Bars = new CommandBarsClass();
        internal bool Closed;
        FolderClass current;
        ExplorerWindow window;

        internal ExplorerClass(ApplicationClass app, FolderClass inbox)
        {
            App = app;
            current = inbox;
            var edit = Bars.Add("Edit", MsoBarPosition.msoBarTop, null, false);
            var copy = (CommandBarButton)edit.Controls.Add(MsoControlType.msoControlButton);
            copy.Caption = "Copy";
            copy.TooltipText = "Copy the selected items";
            copy.Click += Copy;
            edit.Visible = true;
        }

        public CommandBars CommandBars => Bars;
        public MAPIFolder CurrentFolder { get => current; set { current = (FolderClass)value; Sel.Clear(); App.Touch(); } }
        public Selection Selection { get { Check(); Prune(); return new SelectionClass(this, Sel.ToList<object>()); } }
        /// <summary>Selects these items, going to their folder when they are all in another one.</summary>
        public void Select(params object[] items)
        {
            Sel.Clear();
            Sel.AddRange(items.Cast<ItemClass>());
            if (Sel.Count > 0 && Sel.All(i => i.Folder == Sel[0].Folder)) current = Sel[0].Folder;
            App.Touch();
        }
        public System.Windows.Forms.Form Window => window ?? (window = new ExplorerWindow(this));

        internal void Check()
        {
            if (Closed) throw Err.Com("The Explorer has been closed and cannot be used for further operations. Review your code and restart Outlook.");
        }
        internal void Prune() => Sel.RemoveAll(i => i.Folder != current || !i.InFolder);

        void Copy(CommandBarButton ctrl, ref bool cancel)
        {
            Check();
            Prune();
            if (Sel.Count == 0) return;
            var cols = ApplicationClass.Columns(Sel);
            var lines = new[] { string.Join("\t", cols) }.Concat(Sel.Select(i => string.Join("\t", ApplicationClass.Row(i, cols).Select(v => v.Replace("\t", " ").Replace("\r", " ").Replace("\n", " ")))));
            System.Windows.Forms.Clipboard.SetText(string.Join("\r\n", lines) + "\r\n");
        }
    }

    public class SelectionClass : Selection
    {
        readonly ExplorerClass ex;
        readonly List<object> list;
        internal SelectionClass(ExplorerClass e, List<object> l) { ex = e; list = l; }
        public int Count { get { ex.Check(); return list.Count; } }
        public object this[object Index] { get { ex.Check(); return Err.At(list, Index); } }
    }

    public class FolderClass : MAPIFolder
    {
        internal readonly ApplicationClass App;
        internal FolderClass Up;
        internal readonly List<FolderClass> Subs = new List<FolderClass>();
        internal readonly List<ItemClass> List = new List<ItemClass>();
        internal readonly List<ViewClass> ViewList = new List<ViewClass>();
        internal readonly Dictionary<string, OlUserPropertyType> Fields = new Dictionary<string, OlUserPropertyType>(StringComparer.OrdinalIgnoreCase);
        internal bool Special, ReadOnly;
        internal string CurrentView;
        readonly string storeKey;
        bool sync;

        internal FolderClass(ApplicationClass app, FolderClass up, string name, bool loaded = false)
        {
            App = app; Up = up; Name = name;
            EntryID = app.Register(this, loaded ? FolderPath : null);
            if (up == null) storeKey = ApplicationClass.NewId("store " + name);
        }
        internal FolderClass Root => Up == null ? this : Up.Root;
        /// <summary>On the Exchange server (public folders other than Favorites): out of reach while offline.</summary>
        internal bool Remote => Up != null && (Up.Up == null ? Root != App.Mailbox && !Special : Up.Remote);

        public Application Application => App;
        public string Name { get; }
        public string Description { get; internal set; }
        public string EntryID { get; }
        public string StoreID => Root.storeKey;
        public string FolderPath => Up == null ? @"\\" + Name : Up.FolderPath + @"\" + Name;
        public string FullFolderPath => FolderPath;
        public object Parent => (object)Up ?? App.Session;
        public Folders Folders => new FoldersClass(this, Subs);
        public Items Items => new ItemsClass(this, null);
        public Views Views => new ViewsClass(this);
        public bool InAppFolderSyncObject
        {
            get => sync;
            set { if (Special || Up == null) throw Err.Com("This operation only works with a replicated folder."); sync = value; }
        }
        public void MoveTo(MAPIFolder DestinationFolder)
        {
            var d = (FolderClass)DestinationFolder;
            for (var p = d; p != null; p = p.Up) if (p == this || Up == null) throw Err.Com("Cannot move the folder.");
            Up.Subs.Remove(this);
            d.Subs.Add(this);
            Up = d;
            App.Touch();
        }
        internal void Forget()
        {
            App.Unregister(EntryID);
            foreach (var i in List) { App.Unregister(i.EntryID); i.InFolder = false; }
            foreach (var s in Subs) s.Forget();
        }
    }

    public class FoldersClass : Folders
    {
        readonly FolderClass owner;
        readonly List<FolderClass> list;
        internal FoldersClass(FolderClass o, List<FolderClass> l) { owner = o; list = l; }
        public int Count => list.Count;
        public MAPIFolder this[object Index] => Index is string s
            ? list.FirstOrDefault(f => Err.Is(f.Name, s)) ?? throw Err.Com(Err.NotFound, Err.NotFoundCode)
            : Err.At(list, Index);
        public MAPIFolder Add(string Name, object Type = null)
        {
            if (owner == null || owner.Special) throw Err.Com("Unable to create the folder.");
            if (owner.ReadOnly) throw Err.Com("Cannot create the folder. The folder is read-only.", -2147024891);
            if (owner.App.Offline && owner.Remote) throw Err.Com(Err.Network, -2147221227);
            if (list.Any(f => Err.Is(f.Name, Name))) throw Err.Com("Cannot create the folder. A folder with that name already exists.");
            // The Type argument is ignored: every new folder holds mail and post items and gets a
            // single "Messages" view, whereas Outlook creates a folder of the given type, such as
            // calendar or contacts.
            var n = new FolderClass(owner.App, owner, Name);
            n.ViewList.Add(new ViewClass(n, "Messages"));
            n.CurrentView = "Messages";
            list.Add(n);
            owner.App.Touch();
            return n;
        }
        public void Remove(int Index)
        {
            var f = Err.At(list, Index);
            list.Remove(f);
            f.Forget();
            f.App.Touch();
        }
        public IEnumerator GetEnumerator() => list.ToList().GetEnumerator();
    }

    public class ItemsClass : Items
    {
        readonly FolderClass folder;
        List<ItemClass> own;
        internal ItemsClass(FolderClass f, List<ItemClass> l) { folder = f; own = l; }
        List<ItemClass> L => own ?? folder.List;
        public int Count => L.Count;
        public object this[object Index] => Err.At(L, Index);
        /// <summary>
        /// Only an OlItemType value picks the type here; anything else, including a message class
        /// name such as "IPM.Post" that Outlook accepts, gives a mail item.
        /// </summary>
        public object Add(object Type = null) => folder.App.NewItem(Type is OlItemType t ? t : OlItemType.olMailItem, folder);
        public IEnumerator GetEnumerator() => L.ToList().GetEnumerator();

        /// <summary>Filters like "[Importance] = 'High'" and "[Subject] = 'A' Or [Subject] = 'B'" (=, Or).</summary>
        public Items Restrict(string Filter)
        {
            // And, Not, <, > and typed date or number comparisons, which Outlook accepts, all end
            // in the parse error here. Each value is compared as text with FieldText, which knows
            // only Subject, Importance and user properties.
            const string clause = @"\[(?<f>[^\]]+)\]\s*=\s*'(?<v>(?:[^']|'')*)'|\bOr\b|(?<bad>\S)";
            var ms = Regex.Matches(Filter ?? "", clause, RegexOptions.IgnoreCase).Cast<Match>().Where(m => !Err.Is(m.Value, "Or")).ToList();
            if (ms.Count == 0 || ms.Any(m => m.Groups["bad"].Success)) throw Err.Com("Cannot parse condition. Error at \"" + Filter + "\".", -2147352567);
            return new ItemsClass(folder, L.Where(it => ms.Any(m => Err.Is(it.FieldText(m.Groups["f"].Value), m.Groups["v"].Value.Replace("''", "'")))).ToList());
        }

        public void Sort(string Property, object Descending = null)
        {
            var p = Property.Trim('[', ']', ' ');
            // Except for Created, keys are compared as text. Numbers therefore sort as strings
            // (values 9 and 10 give "10" before "9") and dates sort by their "g" text. A built-in
            // name FieldText does not know, such as [ReceivedTime], gives "" for every item, so
            // the order stays as it was, while Outlook sorts by the typed value.
            Func<ItemClass, IComparable> key = i => Err.Is(p, "Created") ? i.CreationTime : (IComparable)i.FieldText(p);
            own = (true.Equals(Descending) ? L.OrderByDescending(key) : L.OrderBy(key)).ToList();
        }
    }

    /// <summary>A mail or post item. Members are public so that late-bound VB calls find them.</summary>
    public abstract class ItemClass : ItemMembers
    {
        internal readonly ApplicationClass App;
        internal FolderClass Folder;
        internal bool InFolder, Deleted;
        internal readonly List<UserPropertyClass> Props = new List<UserPropertyClass>();
        string body = "", html = "";
        OlBodyFormat format = OlBodyFormat.olFormatPlain;

        internal ItemClass(ApplicationClass app, FolderClass folder) { App = app; Folder = folder; }

        public string Subject { get; set; } = "";
        public string SenderName { get; internal set; } = "";
        public OlImportance Importance { get; set; } = OlImportance.olImportanceNormal;
        public string EntryID { get; internal set; } = "";
        public DateTime SentOn { get; internal set; } = ApplicationClass.None;
        internal DateTime CreationTime { get; set; } = DateTime.Now;
        public object Parent => Folder;
        public UserProperties UserProperties => new UserPropertiesClass(this);

        public OlBodyFormat BodyFormat
        {
            get => format;
            set { if (value == OlBodyFormat.olFormatHTML && format != value) html = HTMLBody; else if (value != OlBodyFormat.olFormatHTML) body = Body; format = value; }
        }
        public string Body
        {
            get => format == OlBodyFormat.olFormatHTML ? Plain(html) : body;
            set { body = value ?? ""; if (format == OlBodyFormat.olFormatHTML) html = "<html><body>" + Html(body) + "</body></html>"; }
        }
        public string HTMLBody
        {
            get => format == OlBodyFormat.olFormatHTML ? html : "<html><body>" + Html(body) + "</body></html>";
            set { html = value ?? ""; format = OlBodyFormat.olFormatHTML; }
        }
        internal static string Html(string s) => WebUtility.HtmlEncode(s).Replace("\r\n", "<br>").Replace("\n", "<br>");
        internal static string Plain(string h)
        {
            h = Regex.Replace(h, @"<(head|style|script)\b.*?</\1>", "", RegexOptions.Singleline | RegexOptions.IgnoreCase);
            h = Regex.Replace(h, @"<br\s*/?>|</p>|<hr[^>]*>", "\r\n", RegexOptions.IgnoreCase);
            return WebUtility.HtmlDecode(Regex.Replace(h, "<[^>]*>", "")).Trim();
        }

        public void Display(object Modal = null)
        {
            var f = new InspectorForm(this);
            if (true.Equals(Modal)) f.ShowDialog(); else f.Show();
        }
        public void Save()
        {
            Alive();
            if (!InFolder) { Folder.List.Add(this); InFolder = true; EntryID = App.Register(this); }
            App.Touch();
        }
        public void Delete()
        {
            Alive();
            // The item leaves the store at once in this stub, whereas Outlook's Delete moves it to
            // Deleted Items unless it is already there.
            Folder.List.Remove(this);
            App.Unregister(EntryID);
            InFolder = false;
            Deleted = true;
            App.Touch();
        }
        public object Move(MAPIFolder DestFldr)
        {
            Alive((FolderClass)DestFldr);
            if (InFolder) Folder.List.Remove(this); else EntryID = App.Register(this);
            Folder = (FolderClass)DestFldr;
            Folder.List.Add(this);
            InFolder = true;
            App.Touch();
            return this;
        }
        public MailItem Reply() => Respond("RE: ", SenderName, "");
        public MailItem Forward() => Respond("FW: ", "", "");

        internal void Alive(FolderClass into = null)
        {
            if (Deleted) throw Err.Com("The item has been moved or deleted.", -2147221238);
            if ((into ?? Folder).ReadOnly) throw Err.Com("You don't have appropriate permission to perform this operation.", -2147024891);
        }
        internal MailItemClass Respond(string prefix, string to, string cc)
        {
            if (Deleted) Alive();
            if (Folder == App.Mailbox.Subs.FirstOrDefault(f => f.Name == "Outbox")) throw Err.Com("Could not send the message.");
            var r = new MailItemClass(App, App.Drafts()) { Subject = prefix + Subject, To = to, CC = cc };
            var head = Headers().TakeWhile(h => h.Item1 != "Importance").Where(h => h.Item1 != "Bcc").ToList();
            if (format == OlBodyFormat.olFormatHTML)
            {
                var m = Regex.Match(html, @"<body[^>]*>(.*?)(</body>|$)", RegexOptions.Singleline | RegexOptions.IgnoreCase);
                r.HTMLBody = "<html><body><br><hr>" + string.Concat(head.Select(h => "<b>" + h.Item1 + ":</b> " + Html(h.Item2) + "<br>"))
                    + "<br>" + (m.Success ? m.Groups[1].Value : html) + "</body></html>";
            }
            else r.Body = "\r\n\r\n-----Original Message-----\r\n" + string.Concat(head.Select(h => h.Item1 + ": " + h.Item2 + "\r\n")) + "\r\n" + body;
            return r;
        }

        /// <summary>What the inspector shows above the body.</summary>
        internal List<(string, string)> Headers()
        {
            var h = new List<(string, string)> { ("From", SenderName) };
            if (this is MailItemClass m) { h.Add(("To", m.To)); if (m.CC != "") h.Add(("Cc", m.CC)); if (m.BCC != "") h.Add(("Bcc", m.BCC)); }
            h.Add(("Sent", ApplicationClass.Text(SentOn)));
            h.Add(("Subject", Subject));
            h.Add(("Importance", Importance.ToString().Substring(12)));
            h.Add(("Folder", InFolder ? Folder.FolderPath : "(not saved)"));
            h.AddRange(Props.Select(p => (p.Name, ApplicationClass.Text(p.Value))));
            return h;
        }

        internal string FieldText(string field)
        {
            switch (field.ToLowerInvariant())
            {
                case "subject": return Subject;
                case "importance": return Importance.ToString().Substring(12);
                default: return ApplicationClass.Text(Props.FirstOrDefault(p => Err.Is(p.Name, field))?.Value);
            }
        }
    }

    public class MailItemClass : ItemClass, MailItem
    {
        internal readonly List<RecipientClass> Recips = new List<RecipientClass>();
        internal MailItemClass(ApplicationClass app, FolderClass f) : base(app, f) { }
        public bool Sent { get; internal set; }
        public string To { get => Names(1); set => SetNames(1, value); }
        public string CC { get => Names(2); set => SetNames(2, value); }
        public string BCC { get => Names(3); set => SetNames(3, value); }
        public Recipients Recipients => new RecipientsClass(this);
        public MailItem ReplyAll() =>
            Respond("RE: ", string.Join("; ", new[] { SenderName }.Concat(Recips.Where(r => r.Type == 1).Select(r => r.Name)).Where(n => n != "" && n != App.User).Distinct()), CC);

        string Names(int type) => string.Join("; ", Recips.Where(r => r.Type == type).Select(r => r.Name));
        void SetNames(int type, string names)
        {
            Recips.RemoveAll(r => r.Type == type);
            foreach (var n in (names ?? "").Split(';').Select(s => s.Trim()).Where(s => s != "")) Recips.Add(new RecipientClass(this, n) { Type = type });
        }
    }

    public class PostItemClass : ItemClass, PostItem
    {
        internal PostItemClass(ApplicationClass app, FolderClass f) : base(app, f) { }
    }

    public class UserPropertiesClass : UserProperties
    {
        readonly ItemClass item;
        internal UserPropertiesClass(ItemClass i) { item = i; }
        /// <summary>By name; Nothing when the item has no such property.</summary>
        public UserProperty this[object Index] => Find(Convert.ToString(Index));
        public UserProperty Find(string Name, object Custom = null) => item.Props.FirstOrDefault(p => Err.Is(p.Name, Name));
        /// <summary>Adds the property to the item and (by default) to its folder's fields; a name the folder or item already
        /// knows with another type is refused.</summary>
        public UserProperty Add(string Name, OlUserPropertyType Type, object AddToFolderFields = null, object DisplayFormat = null)
        {
            var f = item.Folder.Fields;
            var old = Find(Name);
            if ((f.TryGetValue(Name, out var t) && t != Type) || (old != null && old.Type != Type))
                throw Err.Com("A custom field with this name but a different data type already exists. Enter a different name.", -2147352567);
            if (!false.Equals(AddToFolderFields)) f[Name] = Type;
            if (old != null) return old;
            // DisplayFormat is never used here; in Outlook it sets how the field's value is shown.
            var p = new UserPropertyClass(item, Name, Type);
            item.Props.Add(p);
            return p;
        }
        public IEnumerator GetEnumerator() => item.Props.ToList().GetEnumerator();
    }

    public class UserPropertyClass : UserProperty
    {
        readonly ItemClass item;
        object value;
        internal UserPropertyClass(ItemClass i, string name, OlUserPropertyType type)
        {
            item = i; Name = name; Type = type;
            value = type == OlUserPropertyType.olText ? "" : type == OlUserPropertyType.olNumber ? (object)0.0 : ApplicationClass.None;
        }
        public string Name { get; }
        public OlUserPropertyType Type { get; }
        public object Value
        {
            get => value;
            set
            {
                try
                {
                    this.value = Type == OlUserPropertyType.olText ? Convert.ToString(value) ?? ""
                        : Type == OlUserPropertyType.olNumber ? (object)Convert.ToDouble(value) : value == null ? ApplicationClass.None : Convert.ToDateTime(value);
                }
                catch (Exception e) when (e is FormatException || e is InvalidCastException)
                {
                    throw Err.Com("Type mismatch.", -2147352571);
                }
            }
        }
        public void Delete() => item.Props.Remove(this);
    }

    public class ViewsClass : Views
    {
        readonly FolderClass folder;
        internal ViewsClass(FolderClass f) { folder = f; }
        public int Count => folder.ViewList.Count;
        public View this[object Index] => Index is string s
            ? folder.ViewList.FirstOrDefault(v => Err.Is(v.Name, s)) ?? throw Err.Com("The view \"" + s + "\" does not exist.", -2147221233)
            : Err.At(folder.ViewList, Index);
        public View Add(string Name, OlViewType ViewType, OlViewSaveOption SaveOption = OlViewSaveOption.olViewSaveOptionThisFolderEveryone)
        {
            if (folder.ViewList.Any(v => Err.Is(v.Name, Name))) throw Err.Com("A view named \"" + Name + "\" already exists.");
            // ViewType and SaveOption are ignored, so every view is kept on this folder alone and
            // its XML is only stored. Outlook honours the save option and builds the view type it
            // is given.
            var v = new ViewClass(folder, Name);
            folder.ViewList.Add(v);
            return v;
        }
        public void Remove(object Index)
        {
            folder.ViewList.Remove((ViewClass)this[Index]);
            if (!folder.ViewList.Any(v => v.Name == folder.CurrentView)) folder.CurrentView = folder.ViewList.FirstOrDefault()?.Name ?? "";
            folder.App.Touch();
        }
    }

    public class ViewClass : View
    {
        readonly FolderClass folder;
        internal ViewClass(FolderClass f, string name) { folder = f; Name = name; }
        public string Name { get; }
        public string XML { get; set; } = "";
        /// <summary>Nothing to write: the view already lives in the in-memory store.</summary>
        public void Save() { }
        public void Apply() { folder.CurrentView = Name; folder.App.Touch(); }
    }

    public class RecipientsClass : Recipients
    {
        readonly MailItemClass mail;
        internal RecipientsClass(MailItemClass m) { mail = m; }
        public int Count => mail.Recips.Count;
        public Recipient Add(string Name) { var r = new RecipientClass(mail, Name ?? "") { Type = 1 }; mail.Recips.Add(r); return r; }
    }

    public class RecipientClass : Recipient
    {
        readonly MailItemClass mail;
        internal int Type;
        internal RecipientClass(MailItemClass m, string name) { mail = m; Name = name; }
        public string Name { get; private set; }
        /// <summary>Matches the name against the store's people: exact name or address, else the one person whose name contains it.</summary>
        public bool Resolve()
        {
            var t = Name.Trim();
            var people = mail.App.People;
            var hit = people.Where(p => Err.Is(p.Name, t) || Err.Is(p.Address, t)).ToList();
            if (hit.Count == 0 && t != "") hit = people.Where(p => p.Name.IndexOf(t, StringComparison.OrdinalIgnoreCase) >= 0).ToList();
            if (hit.Count != 1) return false;
            Name = hit[0].Name;
            return true;
        }
        public void Delete() => mail.Recips.Remove(this);
    }
}
