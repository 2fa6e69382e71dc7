Imports System.Windows.Forms
Imports CYVETO.Framework.WindowsUI
Imports Microsoft.Office.Interop.Outlook

''' <summary>
''' Progress worker that builds the XSL report of the current folder, or of the Outlook
''' selection, through frmReport.GetReleaseSummary and raises MailCreationCompleted with a new
''' HTML mail holding it.
''' </summary>
Public Class ReportGenerator
    Implements IProgressWorker

    Public Delegate Sub MailCreationCompletedEventHandler(ByVal e As MailItem)
    Public Event MailCreationCompleted As MailCreationCompletedEventHandler

    Public Sub Start(ByVal ParamArray args() As Object) Implements IProgressWorker.Start
        Me.CreateReport(args)
    End Sub

    Public Sub [Stop]() Implements IProgressWorker.Stop
        ' no need to implement this yet
    End Sub

    Public Event ProgressChanged As ProgressChangedEventHandler Implements IProgressWorker.ProgressChanged

    Public Sub OnProgressChanged(ByVal e As ProgressChangedEventArgs)
        RaiseEvent ProgressChanged(Me, e)
    End Sub

    Private Sub CreateReport(ByVal ParamArray args() As Object)
        ' Start must pass, in this order: the "Use selection" button, the unused plain filter,
        ' the XSL file path, the sort, the DataView filter and the current folder's path.
        Dim useSelection As RadioButton = CType(args(0), RadioButton)
        Dim xslPath As String = args(2).ToString()
        Dim sortBy As String = args(3).ToString()
        Dim customFilter As String = args(4).ToString()
        Dim folderPath As String = args(5).ToString()

        ' The button sits on the report form, whose methods build the report and its subject.
        Dim reportForm As frmReport = CType(useSelection.FindForm(), frmReport)
        Dim folder As MAPIFolder = basGlobals.gOutlookApp.ActiveExplorer().CurrentFolder
        Dim selection As Selection = Nothing
        If useSelection.Checked Then
            selection = basGlobals.gOutlookApp.ActiveExplorer().Selection
        End If

        OnProgressChanged(New ProgressChangedEventArgs("Reading Items", 10))
        Dim report As String = reportForm.GetReleaseSummary(folder, selection, xslPath, sortBy, customFilter)

        ' Nothing means the XSL failed to load, which GetReleaseSummary has already reported.
        If report Is Nothing Then Return
        If report = String.Empty Then
            Throw New ApplicationException("The report contains no data.")
        End If

        OnProgressChanged(New ProgressChangedEventArgs("Creating Report Mail", 90))
        Dim reportMail As MailItem = CType(OutlookItem.Create(basGlobals.gOutlookApp.CreateItem(OlItemType.olMailItem)), MailItem)
        reportMail.HTMLBody = report
        reportMail.BodyFormat = OlBodyFormat.olFormatHTML
        reportMail.Subject = reportForm.GetReportSubjectFromFile(xslPath, folderPath)

        OnProgressChanged(New ProgressChangedEventArgs("Report generated", 100))
        RaiseEvent MailCreationCompleted(reportMail)
    End Sub

End Class
