Imports System.IO
Imports System.Reflection
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Starts the stand-in Outlook on a store file and the add-in through Connect, as Outlook does,
''' and stops both again.
''' </summary>
Friend Module TestHost

    Private mConnect As Connect
    Public App As Outlook.ApplicationClass

    ''' <summary>
    ''' Starts on storeFile (default: the sample store beside the tests). registered sets
    ''' gbolRegistered after the licence check of OnConnection and before the toolbar is built.
    ''' </summary>
    Public Function StartOutlook(Optional ByVal storeFile As String = Nothing, Optional ByVal registered As Boolean = False) As Outlook.ApplicationClass
        If storeFile Is Nothing Then storeFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleStore.xml")
        App = New Outlook.ApplicationClass(storeFile)
        mConnect = New Connect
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
    End Sub

End Module

''' <summary>
''' Answers every MessageBox shown while it runs, from a WinForms Timer: the n-th box gets the
''' n-th answer, and the last answer repeats. Texts keeps "caption: text" of each box.
''' </summary>
Friend Class MessageBoxAnswerer
    Implements IDisposable

    Private WithEvents mTimer As New Timer With {.Interval = 50}
    Private mAnswers() As DialogResult
    Public ReadOnly Texts As New List(Of String)

    Public Sub New(ByVal ParamArray answers() As DialogResult)
        mAnswers = If(answers.Length = 0, New DialogResult() {DialogResult.OK}, answers)
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each objForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If objForm.GetType().Name = "MessageBoxForm" AndAlso objForm.Visible Then
                Dim strText As Object = objForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objForm)
                Texts.Add(objForm.Text & ": " & CStr(strText))
                objForm.DialogResult = mAnswers(Math.Min(Texts.Count, mAnswers.Length) - 1)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub

End Class
