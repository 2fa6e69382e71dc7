// Stand-in for CDO 1.21 (namespace Interop.MAPI) over the stores of the running Outlook stand-in (the last
// Microsoft.Office.Interop.Outlook.ApplicationClass made): Session/SessionClass with Logon, Logoff, InfoStores and
// GetMessage; a message's Fields hold PR_WEB_URL (&H6707001E), its path below the store's top folder plus
// "/<subject>.EML". A field a message lacks throws MAPI_E_NOT_FOUND.
using System;
using System.Collections;
using System.Linq;
using System.Runtime.InteropServices;
using Microsoft.Office.Interop.Outlook;

namespace Interop.MAPI
{
    [ComImport, Guid("5C4C1B2E-8D0A-4F3B-9E61-2A7D3C9B0E14"), CoClass(typeof(SessionClass))]
    public interface Session
    {
        void Logon(object ProfileName = null, object ProfilePassword = null, object ShowDialog = null, object NewSession = null,
                   object ParentWindow = null, object NoMail = null, object ProfileInfo = null);
        void Logoff();
        InfoStores InfoStores { get; }
        object GetMessage(object ID, object StoreID = null);
    }
    public interface InfoStores : IEnumerable { }
    public interface InfoStore { string Name { get; } string ID { get; } object RootFolder { get; } }
    public interface Folder { string ID { get; } }
    public interface Message { string StoreID { get; } Fields Fields { get; } }
    public interface Fields { Field this[object Index] { get; } }
    public interface Field { object Value { get; } }

    static class Cdo
    {
        internal static COMException Error(string name, string hex, int code) =>
            new COMException(" [Collaboration Data Objects - [" + name + "(" + hex + ")]]", code);
        internal static COMException NotFound() => Error("MAPI_E_NOT_FOUND", "8004010F", -2147221233);
    }

    public class SessionClass : Session, InfoStores
    {
        ApplicationClass app;
        ApplicationClass App => app ?? throw Cdo.Error("MAPI_E_NOT_INITIALIZED", "80040605", -2147219963);

        public void Logon(object ProfileName = null, object ProfilePassword = null, object ShowDialog = null, object NewSession = null,
                          object ParentWindow = null, object NoMail = null, object ProfileInfo = null)
        {
            app = ApplicationClass.Current ?? throw Cdo.Error("MAPI_E_LOGON_FAILED", "80040111", -2147221231);
        }
        public void Logoff() => app = null;
        public InfoStores InfoStores { get { var _ = App; return this; } }
        public object GetMessage(object ID, object StoreID = null)
        {
            var item = App.Find(ID as string) as ItemClass;
            if (item == null || (StoreID is string s && s != "" && s != item.Folder.StoreID)) throw Cdo.NotFound();
            return new MessageClass(item);
        }

        IEnumerator IEnumerable.GetEnumerator() => App.Stores.Select(s => new InfoStoreClass(s)).ToList().GetEnumerator();
    }

    public class InfoStoreClass : InfoStore
    {
        readonly FolderClass root;
        internal InfoStoreClass(FolderClass r) { root = r; }
        public string Name => root.Name;
        public string ID => root.StoreID;
        /// <summary>The store's root folder; its ID is the Outlook folder's EntryID.</summary>
        public object RootFolder => new CdoFolderClass(root);
    }

    public class CdoFolderClass : Folder
    {
        readonly Microsoft.Office.Interop.Outlook.FolderClass folder;
        internal CdoFolderClass(Microsoft.Office.Interop.Outlook.FolderClass f) { folder = f; }
        public string ID => folder.EntryID;
    }

    public class MessageClass : Message, Fields
    {
        const int PR_WEB_URL = 0x6707001E;
        readonly ItemClass item;
        internal MessageClass(ItemClass i) { item = i; }
        public string StoreID => item.Folder.StoreID;
        public Fields Fields => this;
        public Field this[object Index]
        {
            get
            {
                // Only PR_WEB_URL gives a value in this stub; any other property tag throws
                // MAPI_E_NOT_FOUND, whereas CDO returns the message's stored property.
                var url = Convert.ToInt32(Index) == PR_WEB_URL ? WebUrl() : null;
                return url != null ? new FieldClass(url) : throw Cdo.NotFound();
            }
        }

        /// <summary>The folder path below the store's top folder (the mailbox root, or "All Public Folders") plus the subject.</summary>
        string WebUrl()
        {
            var path = "";
            for (var f = item.Folder; f != null; f = f.Up)
            {
                if (f.Up == null || (f.Up.Up == null && f.Name == "All Public Folders"))
                    return item.InFolder && (f.Up == null) == (f.Root == item.App.Mailbox) ? path + "/" + item.Subject + ".EML" : null;
                path = "/" + f.Name + path;
            }
            return null;
        }
    }

    public class FieldClass : Field
    {
        internal FieldClass(object value) { Value = value; }
        public object Value { get; }
    }
}
