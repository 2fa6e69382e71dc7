// Stand-in for Redemption's "safe" items (namespace Interop.Redemption): set Item to an Outlook item, read SenderName
// from it without Outlook's security prompt.
using System.Runtime.InteropServices;
using Microsoft.Office.Interop.Outlook;

namespace Interop.Redemption
{
    public class SafeMailItem
    {
        public object Item { get; set; }
        public string SenderName => (Item as ItemMembers)?.SenderName ?? throw new COMException("Item is not set to an Outlook item.", -2147467259);
    }
    public class SafePostItem : SafeMailItem { }
}
