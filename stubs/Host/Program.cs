// Host example: stands in for Outlook 2003 starting a COM add-in. It opens the stand-in Outlook on a store file
// (argument 1, or SampleStore.xml beside it), connects GalreZa.Connect as Outlook does, runs the explorer window
// and disconnects the add-in when the window closes.
using System;
using System.IO;
using Extensibility;
using Outlook = Microsoft.Office.Interop.Outlook;

static class Program
{
    [STAThread]
    static void Main(string[] args)
    {
        var store = args.Length > 0 ? args[0] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleStore.xml");
        // Windows gives Outlook's process USERNAME and COMPUTERNAME, which the add-in reads.
        foreach (var v in new[] { new[] { "USERNAME", Environment.UserName }, new[] { "COMPUTERNAME", Environment.MachineName } })
            if (string.IsNullOrEmpty(Environment.GetEnvironmentVariable(v[0]))) Environment.SetEnvironmentVariable(v[0], v[1]);
        var app = new Outlook.ApplicationClass(store);
        var addIn = new GalreZa.Connect();
        Array custom = new object[0];
        addIn.OnConnection(app, ext_ConnectMode.ext_cm_Startup, addIn, ref custom);
        addIn.OnStartupComplete(ref custom);
        // As in Outlook's process, an error an add-in form leaves unhandled shows .NET's dialog and the host runs on.
        System.Windows.Forms.Application.ThreadException += (s, e) => new System.Windows.Forms.ThreadExceptionDialog(e.Exception).ShowDialog();
        System.Windows.Forms.Application.Run(((Outlook.ExplorerClass)app.ActiveExplorer()).Window);
        addIn.OnBeginShutdown(ref custom);
        addIn.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, ref custom);
    }
}
