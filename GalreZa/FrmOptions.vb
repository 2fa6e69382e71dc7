' Options dialog that reads stored settings into its controls on Load and writes them back only
' when OK is pressed; Cancel closes without saving. The same load routine runs again after a
' settings reset, so the controls show the restored values. Each feature checkbox enables or
' disables the panel that holds its dependent fields. Saving also updates the Exchange flag on the
' shared eXtremeEmails instance. Other buttons act at once rather than on OK: they pick or create
' the log file, test the mail server, empty a temp folder named in the registry, rebuild the
' toolbar, and start or bring back a shared tutorial.
Option Explicit On 

Imports Microsoft.Win32
Imports LanneTor.Components.Win32
Imports LanneTor.Components.Windows.Forms

Public Class FrmOptions
    Inherits CYVETO.Framework.WindowsUI.BaseForm

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' InitializeComponent creates every control the handlers below read, so it must run before
        ' the form loads.
        MyBase.New()

        InitializeComponent()

    End Sub

#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Close runs only after every assignment succeeds, so a settings access failure leaves the
        ' dialog open with the user's edits intact.
        Try

            Configuration.EnableLogging = Me.chkEnableLogging.Checked
            Configuration.LoggingFileName = Me.txtFileName.Text
            Configuration.SendReply = Me.chkSendReply.Checked
            Configuration.UseExchange = Me.chkUseExchange.Checked
            Dim bPlaySound As Integer
            ' Sound on/off is not stored separately; an empty SoundFile means off. For example, a
            ' checked box with an empty path gives 0, and so does an unchecked box with "a.wav".
            ' Both save "". IIf evaluates both operands, and `And` here does not short-circuit.
            bPlaySound = IIf(Me.chkPlaySound.Checked And Me.txtSoundFile.Text <> "", 1, 0)
            ' IIf treats the integer as a Boolean, so 1 keeps the path and 0 stores "".
            Configuration.SoundFile = IIf(bPlaySound, txtSoundFile.Text, "")
            Configuration.ShowInfoBlurb = Me.chkInfoBlurb.Checked

            ' With Exchange on, the shared instance works out access itself. With Exchange off,
            ' access is forced off so no Exchange path is tried.
            If Me.chkUseExchange.Checked Then
                eXtremeEmails.GetInstance().DetermineEXFlag()
            Else
                eXtremeEmails.GetInstance().CanAccessExchange = False
            End If

            Configuration.ServerName = Me.txtServerName.Text

            Close()

        Catch ex As System.Configuration.ConfigurationException

            ' Only a permission failure on the settings file is reported to the user. Any other
            ' configuration error propagates to the caller.
            If TypeOf ex.InnerException Is UnauthorizedAccessException Then
                MessageBox.Show("The Settings.Config File could not be accessed. Please check if it is read only and try again. You settings were not saved.", "IO Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Throw ex
            End If

        End Try
    End Sub

    Private Sub FrmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label's Tag holds the format string, and its {0} placeholder receives the version.
        lblVersion.Text = String.Format(lblVersion.Tag, basGlobals.strVersion)
        Me.readSettingsFromConfigFile(sender, e)

    End Sub

    ''' <summary>
    ''' Used by both Load and the reset button. It fills every control from stored values and does
    ''' not change the stored values.
    ''' </summary>
    Sub readSettingsFromConfigFile(ByVal sender As System.Object, ByVal e As System.EventArgs)

        chkEnableLogging.Checked = Configuration.EnableLogging
        ' Setting Checked to its current value raises no CheckedChanged event, so the handler is
        ' called directly to keep the panel's enabled state in step.
        chkEnableLogging_CheckedChanged(sender, e)

        ' The path shown comes from eXtremeEmails rather than from the stored LoggingFileName
        ' value.
        txtFileName.Text = eXtremeEmails.GetLogFilePath
        chkSendReply.Checked = Configuration.SendReply
        chkUseExchange.Checked = Configuration.UseExchange
        chkUseExchange_CheckedChanged(sender, e)

        txtServerName.Text = Configuration.ServerName

        ' This mirrors the save rule, where an empty SoundFile means sound is turned off.
        chkPlaySound.Checked = Configuration.SoundFile <> ""
        txtSoundFile.Text = Configuration.SoundFile
        chkInfoBlurb.Checked = Configuration.ShowInfoBlurb
    End Sub

    Private Sub lblCheckUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCheckUpdate.LinkClicked
        Call basGlobals.RunWiseUpdate()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub
    Private Sub mnuKB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.vendor.example/kb/")
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objRegistration As New CYVETO.Registration2003.Registration(enmTypeOfUses, intNoOfTrialUses, strProductName, CDbl(strVersion), strDescription, strDocoLink, strCYVETOProductsLink)
        objRegistration.ShowAbout()
    End Sub

    Private Sub chkEnableLogging_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableLogging.CheckedChanged
        ' Child fields of the logging option are usable only while logging is checked.
        pnlEnableLogging.Enabled = chkEnableLogging.Checked
    End Sub

    Private Sub btnFileNameFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileNameFind.Click
        Dim dlgSaveFile As New SaveFileDialog
        dlgSaveFile.InitialDirectory = AppDomain.CurrentDomain.BaseDirectory
        dlgSaveFile.Filter = "XML Document (*.xml)|*.xml|All Files (*.*)|*.*"
        dlgSaveFile.FilterIndex = 1
        dlgSaveFile.Title = "Open or Create Log File"
        dlgSaveFile.DefaultExt = "xml"

        ' Cancelling the dialog leaves both the text box and the file system untouched.
        If dlgSaveFile.ShowDialog() = DialogResult.OK Then
            txtFileName.Text = dlgSaveFile.FileName

            'Open then close the file. This ensures it's there.
            System.IO.File.Open(txtFileName.Text, IO.FileMode.OpenOrCreate).Close()
        End If

    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        If Not System.IO.File.Exists(txtFileName.Text) Then
            MessageBox.Show("Log file not found.", "File Not Found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Starting a file path opens it with the shell's associated program.
            System.Diagnostics.Process.Start(txtFileName.Text)
        End If

    End Sub

    Private Sub chkUseExchange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseExchange.CheckedChanged
        ' The server name and test controls are usable only while Exchange is checked.
        pnlUseExchange.Enabled = chkUseExchange.Checked
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        ' The wait cursor covers the connection test, which blocks the UI thread.
        Cursor.Current = Cursors.WaitCursor
        If MailServer.TestConnection(txtServerName.Text) = False Then
            MessageBox.Show("A connection to the mail server could not be established.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show("Test Successful.", strProductName & " - Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub lnkBugReport_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBugReport.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example/Standards/Support/BugReportOrEnhancement.aspx")
    End Sub

    Private Sub btnClearFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearFiles.Click
        Dim path As String = System.Windows.Forms.Application.StartupPath
        Dim i As Integer
        Try

            ' Get office version so can figure out where to go in registery
            Dim officeversion As Integer = path.Substring(path.LastIndexOf("office") + (path.Length - 1))
            Dim key As RegistryKey = Registry.CurrentUser
            Dim regpath As String = "Software\Microsoft\Office\" & officeversion.ToString & ".0\Outlook\Security"
            key = key.OpenSubKey(regpath, False)
            ' The folder path is read from the security key built above for the current user.
            Dim Outlooktempfolder As String = key.GetValue("OutlookSecureTempFolder")
            key.Close()
            For Each strFile As String In System.IO.Directory.GetFiles(Outlooktempfolder)
                Try
                    ' Files that cannot be deleted, for example locked ones, are skipped and not
                    ' counted. With 5 files and 1 locked, the message reports 4.
                    System.IO.File.Delete(strFile)
                    i = i + 1
                Catch ex As Exception
                End Try
            Next
            MessageBox.Show("Cache Flushed: " & i.ToString & " files(s) deleted.", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex1 As Exception
            MessageBox.Show("Operation Failed! - You are not running outlook 2002 (xp) or later.", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnResetToolbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetToolbar.Click

        Dim result As DialogResult = MessageBox.Show("This will reset your " & strProductName & " toolbar" & vbCrLf & "Are you sure you want to continue?", strProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.Yes Then
            ' Code to run when answer is yes
            Try
                ' The rebuild happens at once and does not depend on OK or Cancel.
                eXtremeEmails.GetInstance().reCreateCommandBar()
                MessageBox.Show(strProductName & "toolbar reset successfully.", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Question)

            Catch ex As Exception
                MessageBox.Show("Failed to reset toolbar.", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Question)
            End Try

        End If

    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click

        Dim result As DialogResult = MessageBox.Show("This will reset all your settings to as they were when " & strProductName & " was installed." & vbCrLf & "Are you sure you want to continue?", strProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.Yes Then
            ' Code to run when answer is yes
            Try
                ' After the stored settings are reset, the controls are reloaded so they show the
                ' defaults. Any unsaved edits in the dialog are dropped.
                basCYVETOUtils.resetSettings()
                Me.readSettingsFromConfigFile(sender, e)
                MessageBox.Show("Settings changed!", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Question)
            Catch ex As Exception
                MessageBox.Show("Failed to change settings!", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Question)
            End Try

        End If
    End Sub

    Private Sub CYVETOKnowledgeBase_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CYVETOKnowledgeBase.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example/KB/KBSearch.aspx")
    End Sub

    Private Sub chkPlaySound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlaySound.CheckedChanged
        ' Panel6 holds the sound file fields, and it follows the play-sound checkbox.
        Panel6.Enabled = chkPlaySound.Checked
    End Sub

    Private Sub btnSoundBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSoundBrowse.Click
        ' The form's shared dialog is reconfigured on each use, so earlier settings do not carry
        ' over.
        OpenFileDialog.Filter = "Sound Files (*.wav)|*.wav"
        OpenFileDialog.Multiselect = False
        If OpenFileDialog.ShowDialog = DialogResult.OK Then
            txtSoundFile.Text = OpenFileDialog.FileName

        End If
    End Sub

    Private Sub btnSoundTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSoundTest.Click

        Dim strFileName As String
        If txtSoundFile.Text <> "" Then
            strFileName = txtSoundFile.Text
            ' A name that does not resolve as given is tried relative to the application folder.
            ' For example, "ding.wav" becomes that folder plus "\ding.wav".
            If Not System.IO.File.Exists(strFileName) Then
                strFileName = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, txtSoundFile.Text)
            End If

            ' If neither location exists, nothing plays and no message is shown.
            If Not System.IO.File.Exists(strFileName) Then Exit Sub
            Try
                SimpleSound.Play(strFileName, False)
                ' After a successful play, the resolved full path is written back so that OK saves
                ' a path that works. If playback throws, the text is left unchanged.
                txtSoundFile.Text = strFileName
            Catch
            End Try

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim objAbout As New CYVETO.Registration2003.AboutDialog(strProductName, CDbl(strVersion), strDescription, strDocoLink, strCYVETOProductsLink)
        objAbout.ShowAbout()

    End Sub

    Private Sub btnStartTutorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartTutorial.Click
        ' Sample holds one tutorial at a time. An open tutorial's wizard is shown and focused
        ' again instead of starting a second one.
        If Sample.IsTutorialOpen Then
            Sample.CurrentTutorial.wizard.Show()
            Sample.CurrentTutorial.wizard.Activate()
        Else
            Sample.CurrentTutorial = New Tutorial
            Sample.CurrentTutorial.Start()
        End If
    End Sub
End Class
