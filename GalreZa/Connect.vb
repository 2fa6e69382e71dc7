Imports System.IO
Imports System.Runtime.InteropServices
Imports Extensibility
Imports CYVETO.Registration2003
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The COM add-in that Outlook loads (ProgId GalreZa.Connect, which the toolbar buttons name in
''' their OnAction "!&lt;GalreZa&gt;"). It sets the globals the add-in runs on and builds the
''' toolbar once Outlook has started.
''' </summary>
<GuidAttribute("A88A47D8-9C89-45DF-98DC-7DC060ED00F4"), ProgIdAttribute("GalreZa.Connect"), ComVisible(True)> _
Public Class Connect
    Implements Extensibility.IDTExtensibility2

    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
        gOutlookApp = CType(application, Outlook.Application)
        strProductName = INC_PRO_COMMANDBAR_NAME
        strProductVersion = strVersion()
        dsLookup = LoadLookup()
        ' The toolbar's buttons are enabled from this flag when OnStartupComplete builds them.
        gbolRegistered = Registration.IsRegistered
    End Sub

    Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete
        eXtremeEmails.GetInstance().InitHandler()
    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate
    End Sub

    Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
        eXtremeEmails.GetInstance().Dispose()
    End Sub

    Public Sub OnDisconnection(ByVal removeMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection
        eXtremeEmails.GetInstance().Dispose()
    End Sub

    ''' <summary>
    ''' Reads the lookup lists of the incident form from Lookup.xml beside the add-in. Importance
    ''' is keyed on Description, which frmIncident finds its PNo by.
    ''' </summary>
    Private Function LoadLookup() As DataSet
        Dim objLookup As New DataSet("Lookup")
        objLookup.ReadXml(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Lookup.xml"))
        With objLookup.Tables("Importance")
            .PrimaryKey = New DataColumn() {.Columns("Description")}
        End With
        Return objLookup
    End Function

End Class
