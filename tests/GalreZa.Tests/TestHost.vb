Imports System.IO
Imports System.Reflection
Imports Microsoft.Office.Core
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Starts the stand-in Outlook on a store file and the add-in through Connect, as Outlook does,
''' and stops both again. While it runs, a MessageBox that no test answers is closed (Cancel) and
''' fails the test at StopOutlook instead of hanging the run.
''' </summary>
Friend Module TestHost

    Private mConnect As Connect
    Private mGuard As MessageBoxAnswerer
    Public App As Outlook.ApplicationClass

    ''' <summary>
    ''' Starts on storeFile (default: the sample store beside the tests). registered sets
    ''' gbolRegistered after the licence check of OnConnection and before the toolbar is built.
    ''' </summary>
    Public Function StartOutlook(Optional ByVal storeFile As String = Nothing, Optional ByVal registered As Boolean = False) As Outlook.ApplicationClass
        If storeFile Is Nothing Then storeFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleStore.xml")
        App = New Outlook.ApplicationClass(storeFile)
        mConnect = New Connect
        mGuard = New MessageBoxAnswerer(DialogResult.Cancel)
        Dim custom As Array = New Object() {}
        mConnect.OnConnection(App, Extensibility.ext_ConnectMode.ext_cm_Startup, mConnect, custom)
        If registered Then gbolRegistered = True
        mConnect.OnStartupComplete(custom)
        Return App
    End Function

    ''' <summary>
    ''' Shuts the add-in down as Outlook does and forgets its toolbar controller, so that the next
    ''' start builds a new one.
    ''' </summary>
    Public Sub StopOutlook()
        If mConnect Is Nothing Then Return
        Dim unexpected As List(Of String) = mGuard.Texts
        mGuard.Dispose()
        Dim custom As Array = New Object() {}
        mConnect.OnBeginShutdown(custom)
        mConnect.OnDisconnection(Extensibility.ext_DisconnectMode.ext_dm_HostShutdown, custom)
        GetType(eXtremeEmails).GetField("sInstance", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        gcolOpenForms.Clear()
        For Each objForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            objForm.Dispose()
        Next
        mConnect = Nothing
        App = Nothing
        If unexpected.Count > 0 Then Assert.Fail("Unexpected message boxes: " & String.Join(" | ", unexpected))
    End Sub

    ''' <summary>Selects the items (when given) and clicks the add-in's toolbar button of that caption.</summary>
    Public Sub Click(ByVal caption As String, ByVal ParamArray items() As Object)
        If items.Length > 0 Then CType(App.ActiveExplorer(), Outlook.ExplorerClass).Select(items)
        CType(App.ActiveExplorer().CommandBars("CYVETO eXtreme Emails!").Controls(caption), CommandBarButton).Execute()
    End Sub

    ''' <summary>The one item of folder whose subject starts with subject.</summary>
    Public Function Item(ByVal folder As Outlook.MAPIFolder, ByVal subject As String) As Object
        Return folder.Items.Cast(Of Outlook.ItemMembers)().Single(Function(i) i.Subject.StartsWith(subject))
    End Function

    Public Function PublicFolder(ByVal ParamArray names() As String) As Outlook.MAPIFolder
        Dim folder As Outlook.MAPIFolder = App.Session.Folders("Public Folders").Folders("All Public Folders")
        For Each name As String In names
            folder = folder.Folders(name)
        Next
        Return folder
    End Function

    ''' <summary>The stand-in's window of a displayed item, such as a drafted mail; Nothing when none is open.</summary>
    Public Function Inspector() As Form
        Return Application.OpenForms.Cast(Of Form)().SingleOrDefault(Function(f) f.GetType().Name = "InspectorForm")
    End Function

End Module

''' <summary>
''' Answers every MessageBox shown while it runs, from a WinForms Timer: the n-th box gets the
''' n-th answer, and the last answer repeats. Texts keeps "caption: text" of each box. Only the
''' newest answerer not yet disposed answers, so a test's own answerer takes over from the guard.
''' </summary>
Friend Class MessageBoxAnswerer
    Implements IDisposable

    Private Shared sCurrent As MessageBoxAnswerer
    Private mPrevious As MessageBoxAnswerer
    Private WithEvents mTimer As New Timer With {.Interval = 50}
    Private mAnswers() As DialogResult
    Public ReadOnly Texts As New List(Of String)

    Public Sub New(ByVal ParamArray answers() As DialogResult)
        mAnswers = If(answers.Length = 0, New DialogResult() {DialogResult.OK}, answers)
        mPrevious = sCurrent
        sCurrent = Me
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        If sCurrent IsNot Me Then Return
        For Each objForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If objForm.GetType().Name = "MessageBoxForm" AndAlso objForm.Visible AndAlso objForm.DialogResult = DialogResult.None Then
                Dim strText As Object = objForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objForm)
                Texts.Add(objForm.Text & ": " & CStr(strText))
                objForm.DialogResult = mAnswers(Math.Min(Texts.Count, mAnswers.Length) - 1)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
        If sCurrent Is Me Then sCurrent = mPrevious
    End Sub

End Class
