Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Data.OleDb
Imports CYVETO.Status
Imports CYVETO.Registration
Imports GalreZa.eXtremeEmails
Imports GalreZa.Configuration
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports Outlook = Microsoft.Office.Interop.Outlook

Imports CYVETO.Framework.WindowsUI
Imports CYVETO.Framework.Configuration
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Xsl


Partial Friend Class frmIncident
    Inherits BaseForm

#Region " Controls "

#End Region

#Region " Declarations "

    ' Controls whether a user has controls that indicate that the
    ' form has unsaved changes (ie: update completed date with current date)

    ' Indicates the form has unsaved changes

    Public WriteOnly Property MAPISession() As Interop.MAPI.Session
        Set(ByVal Value As Interop.MAPI.Session)
            mobjMAPISession = Value
        End Set
    End Property

    Private WriteOnly Property CYVETOIncidentFolder() As Outlook.MAPIFolder
        Set(ByVal Value As Outlook.MAPIFolder)
            mobjCYVETOIncPROFolder = Value
        End Set
    End Property

    Public Property MailItem() As OutlookItem
        Get
            Return mIncident.OutlookItem
        End Get
        Set(ByVal Value As OutlookItem)
            mIncident.OutlookItem = Value
        End Set
    End Property


#End Region

#Region " Form-level methods "

    Private Sub frmIncident_Load(ByVal eventSender As System.Object, _
                                 ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try
            ' Reading Me.Handle creates the window handle if needed. The form is registered under
            ' that value.
            gcolOpenForms.Add(CStr(Me.Handle.ToInt32), Me)

            Cursor.Current = Cursors.WaitCursor

            SetControlValues()

            Dim objFolder As New OutlookFolder(mobjCYVETOIncPROFolder)
            mastrDestinationFolder = objFolder.ReturnFolderNameArray()
            objFolder = Nothing
            ' The path is rebuilt with a leading "\\". For example, {"Mailbox","Incidents"} gives
            ' "\\Mailbox\Incidents".
            txtDestinationFolder.Text = "\\" & Join(mastrDestinationFolder, "\")

            ' This runs after the controls are filled, so loading values does not count as an
            ' unsaved change.
            mbolDirty = False

            'Default Selection of Status and Priority for Incident. 
            If Not mIncident.Tagged Then SetDefaultValues()

        Finally
            Cursor.Current = Cursors.Default
        End Try

        Me.Refresh()
    End Sub

    Private Sub SetDefaultValues()
        chkSendReply.Checked = Configuration.SendReply
        cmbStatus.Text = "To Do"
        If cmbPriority.Items.Count > 0 Then
            ' Items.Count / 2 is a Double and Convert.ToInt16 rounds half to even, so 5 items give
            ' index 2 (2.5 rounds down), 3 items give 2, 4 give 2 and 1 gives 0. The index always
            ' stays below Count.
            cmbPriority.SelectedIndex = Convert.ToInt16(cmbPriority.Items.Count / 2)
        End If
    End Sub

    Private Sub ChangeOKText()
        Dim strSourceFolder As String
        Dim strDestinationFolder As String
        Dim blnShowMoveButtonPicture As Boolean
        Dim blnShowCompleteText As Boolean

        ' Show Complete instead of Save if the Incident is to be completed
        ' and is not already completed

        strSourceFolder = mIncident.OutlookItem.Parent.FolderPath.Trim

        strDestinationFolder = txtDestinationFolder.Text.Trim

        ' An item already in a folder ending in "zsCompleted" gets Save, not Complete.
        blnShowCompleteText = ((dtpDateCompleted.Checked) And (Not strSourceFolder.EndsWith("zsCompleted")))

        cmdOK.Text = Convert.ToString(IIf(blnShowCompleteText, "Complete", "Save"))

        ' This is an exact string compare between the item's folder path and the destination text.
        ' Any difference shows the move picture.
        blnShowMoveButtonPicture = (strSourceFolder <> strDestinationFolder)

        imgMoveEmail.Visible = blnShowMoveButtonPicture

    End Sub


    Private Sub SetControlValues()

        ' This is cleared while controls are filled from code rather than by the user.
        mbolUserHasControl = False

        txtSubject.Text = mIncident.OutlookItem.Subject
        PopulateComboBoxes()

        'Display if its already an incident. 
        With mIncident
            If .IncidentID <> "" Then
                txtIncidentID.Text = .IncidentID
            End If

            Try
                ' DateRequired is stored as "" when unchecked, so CDate throws here and the Catch
                ' shows an empty picker. A stored date round-trips through the current culture's
                ' date format.
                dtpDateRequired.Value = CDate(.DateRequired)
                dtpDateRequired.Format = DateTimePickerFormat.Short
                dtpDateRequired.Checked = True
            Catch ex As InvalidCastException
                ' A custom format of a single space makes the picker look empty when there is no
                ' date.
                dtpDateRequired.Format = DateTimePickerFormat.Custom
                dtpDateRequired.CustomFormat = " "
                dtpDateRequired.Checked = False
            End Try

            Try
                ' CDate throws InvalidCastException for an empty or non-date string. The Catch
                ' below turns that into a blank, unchecked picker.
                If IsDate(CDate(.DateCompleted)) Then
                    cmbActualTime.Text = .ActualHours
                    dtpDateCompleted.Value = DateTime.Parse(.DateCompleted)
                    dtpDateCompleted.Checked = True
                Else
                    ' A date that is never shown is used while the picker stays unchecked.
                    dtpDateCompleted.Value = OutlookDateNone
                    dtpDateCompleted.Checked = False
                End If
                dtpDateCompleted.Format = DateTimePickerFormat.Short
            Catch ex As InvalidCastException
                dtpDateCompleted.Format = DateTimePickerFormat.Custom
                dtpDateCompleted.CustomFormat = " "
                dtpDateCompleted.Checked = False
            End Try

            txtAllocatedTo.Text = Trim(.AllocatedTo)
            txtRequestedBy.Text = .RequestedBy
            cmbPriority.Text = .Priority

            'Max value allowed for PNo
            If IsNumeric(.PNo) Then
                ' Assigning a NumericUpDown Value outside Minimum..Maximum throws, so PNo is
                ' clamped first. The clamped value is written back into the incident.
                If CInt(.PNo) > updPriorityNo.Maximum Then
                    .PNo = updPriorityNo.Maximum.ToString
                End If

                'Min value allowed for PNo
                If CInt(.PNo) < updPriorityNo.Minimum Then
                    .PNo = updPriorityNo.Minimum.ToString
                End If

                updPriorityNo.Value = Convert.ToInt16(.PNo)
            Else
                ' A non-numeric PNo falls back to 50, which must lie within the control's
                ' Minimum..Maximum or this assignment throws.
                updPriorityNo.Value = 50
            End If

            cmbStatus.Text = .Status
            cmbEstimatedTime.Text = .EstimatedHours

            chkSendReply.Checked = .SendReply
            chkAdditionalItem.Checked = .AdditionalItem

            ItemURL.Links.Clear()
            If mIncident.OutlookItem.URL <> String.Empty Then
                ItemURL.Links.Add(0, 20, mIncident.OutlookItem.URL)
                ItemURL.Text = "Go to URL"
            Else
                ItemURL.Text = "URL Unavailable"
            End If

        End With

        'Get history information
        txtCurrentUser.Text = Environ("USERNAME") & "/" & Environ("COMPUTERNAME")
        txtEmpUpdated.Text = txtCurrentUser.Text
        txtDateUpdated.Text = CStr(Now)

        Me.Text = "Incident: " & txtSubject.Text

        EnableDisableCompletionControls()

        ChangeOKText()

        ' This runs after Me.Text is set, so the window title shows the subject without the
        ' IncidentID suffix. An ID is only generated when none was loaded, and the suffix "
        ' [IncidentID:" & id & "]" is appended to the subject only in that case.
        SetIncidentID()

    End Sub

    Private Sub SetIncidentID()

        If txtIncidentID.Text = String.Empty Then
            txtIncidentID.Text = Incident.GetIncidentID(6)
            txtSubject.Text = mIncident.OutlookItem.Subject & " [IncidentID:" & txtIncidentID.Text & "]"
        End If

    End Sub

    ' Procedure to populate all combo boxes with data from the 
    ' lookup tables
    Private Sub PopulateComboBoxes()
        ' The lookup tables must exist in dsLookup with a Description column. A missing table
        ' gives Nothing here.
        PopulateComboBox(dsLookup.Tables("Importance"), cmbPriority, "Description")
        PopulateComboBox(dsLookup.Tables("Status"), cmbStatus, "Description")
    End Sub


    ' Generic procedure to populate a combo box from its corresponding
    ' lookup table
    'Inputs:    pDataTable -    the table holding the lookup values
    '           pComboBox -     the combo box to be filled
    '           pFieldName -    the name of the field in the table that will
    '                           fill the ComboBox's display part
    Private Sub PopulateComboBox(ByVal pDataTable As DataTable, _
                                 ByVal pComboBox As ComboBox, _
                                 ByVal pFieldName As String)

        ' Items are cleared so repeated calls do not duplicate entries.
        pComboBox.Items.Clear()

        For Each objRow As DataRow In pDataTable.Rows
            pComboBox.Items.Add(objRow(pFieldName).ToString)
        Next
    End Sub


    'Get address list from outlook
    Private Sub GetAddressList(ByRef pAddressList As Outlook.AddressList, _
                               ByVal pAddressLists As Outlook.AddressLists)
        Try
            ' Process additional address book
            pAddressList = pAddressLists("Global Address List")
        Catch ex As COMException
        End Try
        Try
            If pAddressList Is Nothing Then
                pAddressList = pAddressLists("Offline Address Book")
            End If
        Catch ex As COMException
        End Try
        Try
            If pAddressList Is Nothing Then
                ' Outlook collections are 1-based, so this takes the first available list.
                pAddressList = pAddressLists(1)
            End If
        Catch ex As COMException
            'When offline GAL does not exist
        End Try

        If pAddressList Is Nothing Then
            MessageBox.Show("Error finding Address List", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Public Sub cmdCancel_Click(ByVal sender As Object, _
                               ByVal e As EventArgs) Handles cmdCancel.Click

        ' Confirmation is asked only when there are unsaved changes.
        If mbolDirty Then
            If MessageBox.Show("Do you want to close this Incident form?", strProductName, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Information) = DialogResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, _
                            ByVal e As EventArgs) Handles cmdOK.Click

        Dim isError As Boolean

        'ensure the user has entered a correct time for estimate 
        If checkTimeFormat(cmbEstimatedTime) = True Then isError = True

        If cmbEstimatedTime.Text = "" Then
            ErrorProvider1.SetError(cmbEstimatedTime, "Required Field")
            isError = True
        End If

        'only check the Actual Hours time IF the user has selected a actual date completed
        If dtpDateCompleted.Checked Then
            If checkTimeFormat(cmbActualTime) = True Then isError = True

            If cmbActualTime.Text = "" Then
                ErrorProvider1.SetError(cmbActualTime, "Required Field")
                isError = True
            End If
        End If

        If txtAllocatedTo.Text = "" Then
            isError = True
            ' The error icon is placed on the resolve button for the allocated name.
            ErrorProvider1.SetError(btnResolveName, "Required Field")
        End If

        If txtRequestedBy.Text = "" Then
            isError = True
            ErrorProvider1.SetError(txtRequestedBy, "Required Field")
        End If

        If Not isError Then
            Try
                cmdOK.Enabled = False

                Dim strSourceFolder As String

                Dim objThemingScope As New EnableThemingInScope(True)
                frmStatusDialog = New StatusDialog
                frmStatusDialog.CreateControl()
                frmStatusDialog.Show()
                objThemingScope.Dispose()

                frmStatusDialog.Begin(0, 100)

                ' This uses the same rule as ChangeOKText, so the action taken matches the OK
                ' button's caption.
                strSourceFolder = mIncident.OutlookItem.Parent.FolderPath.Trim

                ' Complete the Incident if the dateCompleted is filled in and the
                ' Incident is not already in the Completed Folder
                If (dtpDateCompleted.Checked) And _
                        (Not (strSourceFolder.EndsWith("zsCompleted"))) Then
                    frmStatusDialog.Text = "Completing Incident"
                    CompleteIncident()
                Else
                    frmStatusDialog.Text = "Saving Incident"
                    SaveIncident()
                End If

            Finally
                If Not frmStatusDialog Is Nothing Then frmStatusDialog.End()
                cmdOK.Enabled = True
                ' SaveIncident and CompleteIncident close the form when they succeed; after an
                ' error it stays open, keeping the user's edits for correction.
            End Try
        Else
            ErrorProvider1.SetError(cmdOK, "There were errors completing the incidents, please review your entries on all tabs")
        End If

    End Sub

    ' purpose : insert log record in a log file as specified in eXtremeEmailLogFile
    '     date: 2003.08.11
    Private Sub InsertIntoLogFile( _
        ByVal pstrSubject As String, _
        ByVal pstrMoveToFolderName As String, _
        ByVal pDateSent As String, _
        ByVal pDateCompleted As Object)


        'Get all information from item.
        '--------------------------------
        Dim strActualHours As String
        Dim strDateCompleted As String = String.Empty
        Dim strEstimatedHours As String
        Dim strFrom As String
        Dim strImportance As String
        Dim strIncidentID As String
        Dim strPNo As String = String.Empty

        'datecompleted
        If Not mIncident.OutlookItem.UserProperties("DateCompleted") Is Nothing Then
            strDateCompleted = mIncident.OutlookItem.UserProperties("DateCompleted").Value.ToString
        End If

        'PNo
        If Not mIncident.OutlookItem.UserProperties("PNo") Is Nothing Then
            strPNo = mIncident.OutlookItem.UserProperties("PNo").Value.ToString
        End If

        'Estimated Hours
        strEstimatedHours = String.Empty

        If Not mIncident.OutlookItem.UserProperties("EstimatedHours") Is Nothing Then
            strEstimatedHours = mIncident.OutlookItem.UserProperties("EstimatedHours").Value.ToString()
        End If

        'Actual Hours
        strActualHours = String.Empty
        If Not mIncident.OutlookItem.UserProperties("ActualHours") Is Nothing Then
            strActualHours = mIncident.OutlookItem.UserProperties("ActualHours").Value.ToString()
        End If

        'Importance
        strImportance = ""

        ' Only High importance is marked, as "!". Other levels log an empty string.
        If mIncident.OutlookItem.Importance = Outlook.OlImportance.olImportanceHigh Then
            strImportance = "!"
        End If

        'IncidentID
        strIncidentID = String.Empty

        If Not mIncident.OutlookItem.UserProperties("IncidentID") Is Nothing Then
            strIncidentID = mIncident.OutlookItem.UserProperties("IncidentID").Value.ToString
        End If

        'from eMail 
        strFrom = mIncident.GetSenderName()
        ' GetSenderName may return Nothing, and the log row needs a string.
        If strFrom Is Nothing Then strFrom = ""

        'Write details to XML file. 
        '--------------------------
        Dim objLogFile As New eXtremeEmailLogFile
        Dim strLogFilePath As String
        strLogFilePath = GetLogFilePath()

        If Not File.Exists(strLogFilePath) Then
            If Not Directory.Exists(Path.GetDirectoryName(Path.GetFullPath(strLogFilePath))) Then
                If MessageBox.Show("You have selected to log your incidents to " & Path.GetDirectoryName(Path.GetFullPath(strLogFilePath)) & vbCrLf & _
                    "This folder does not exist.  Do you want to create it? ", strProductName & " - Create Directory", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                    Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(strLogFilePath)))
                Else
                    MessageBox.Show("The log file has not been created.", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' If the user declines to create the folder, nothing is logged for this
                    ' incident.
                    Exit Sub
                End If

                ' A new empty log file is written so ReadXml below has a file to open.
                objLogFile.WriteXml(strLogFilePath)
            Else
                objLogFile.WriteXml(strLogFilePath)
            End If
        End If

        Try
            Dim ds As New DataSet
            ' If the file cannot be read or fails schema validation, the Catch below copies it to
            ' ".old", deletes it and starts a new empty log, so the current entry is still
            ' written.
            ds.ReadXml(strLogFilePath)

            ' Using closes the file even when validation fails, so the Catch can delete it.
            Using objReader As New XmlTextReader(strLogFilePath)
                Dim objValidator As New XmlValidatingReader(objReader)

                ' With no resolver, no external resources are fetched while the log is read.
                objValidator.XmlResolver = Nothing
                objValidator.ValidationType = ValidationType.Schema
                objLogFile.ReadXml(objValidator)
                objValidator.Close()
            End Using

        Catch ex As Exception
            Beep()

            File.Copy(strLogFilePath, strLogFilePath & ".old", True)
            File.Delete(strLogFilePath)

            objLogFile = New eXtremeEmailLogFile()
            objLogFile.WriteXml(strLogFilePath)

            MessageBox.Show("Recreated your log file: " & strLogFilePath & ". Your current one had a problem and has been renamed to " & strLogFilePath & ".old", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        'Log all information to the XML file
        Dim drwIncidentPRO As eXtremeEmailLogFile.IncidentPROLogRow

        drwIncidentPRO = objLogFile.IncidentPROLog.NewIncidentPROLogRow()

        With drwIncidentPRO
            .Subject = pstrSubject
            .MoveToFolder = pstrMoveToFolderName
            .DateTime = Now
            .UserName = Environment.UserName
            .MachineName = Environment.MachineName
            .DateSent = DateTime.Parse(pDateSent)
            .DateCompleted = DateTime.Parse(strDateCompleted)
            .PNo = Int32.Parse(strPNo)
            .EstimatedHours = strEstimatedHours
            .Important = strImportance
            .From = strFrom
            .ActualHours = strActualHours
            .IncidentID = strIncidentID
        End With

        objLogFile.IncidentPROLog.AddIncidentPROLogRow(drwIncidentPRO)
        ' WriteXml rewrites the whole file with the new row added.
        objLogFile.WriteXml(strLogFilePath)

        Dim objXmlDoc As New System.Xml.XmlDocument()
        objXmlDoc.XmlResolver = Nothing
        objXmlDoc.Load(strLogFilePath)

        ' DataSet.WriteXml does not write processing instructions, so the stylesheet reference
        ' must be re-added after every write. Otherwise the log no longer opens through
        ' GalreZaLog.xslt.
        objXmlDoc.InsertBefore(objXmlDoc.CreateProcessingInstruction("xml-stylesheet", "type=""text/xsl"" href=""GalreZaLog.xslt"""), objXmlDoc.DocumentElement)
        objXmlDoc.Save(strLogFilePath)
    End Sub

    ' Purpose:  to validate all mandatory controls on a form makes sure that the Data is there
    ' Params:   [pControl] - the name of the control to validate
    ' Returns:  [function name] - boolean indicating if the control has been validated
    '
    ' Notes:    mandatory controls are indicated by having a tag with the
    '               value "Mandatory"
    '           if a control on the form is actually an object, its sub-controls
    '               are checked recursively

    Private Function ValidateMandatory(ByVal pControl As System.Windows.Forms.Control) As Boolean

        Dim ctlSub As System.Windows.Forms.Control

        'assume form is validated okay
        ValidateMandatory = True

        'loop through all controls and check the tag property
        For Each ctlSub In pControl.Controls
            ' Only leaf controls are checked for the Mandatory tag. Containers are searched
            ' recursively.
            If ctlSub.Controls.Count > 0 Then
                'the control is a collection of controls so need to check each one
                If Not ValidateMandatory(ctlSub) Then
                    'failed validation so bail and return false (continuing will reset it to true)
                    ValidateMandatory = False

                    Exit For
                End If
            Else
                If IsNothing(ctlSub.Tag) Then
                    'there is no tag on the control - shouldn't happend as setcontrolsettings
                    'should have been triggered for exitering form 
                    '(Added due to crasher in TestMoveoToLibrary when running 
                    'with 800 emails)
                    Exit For
                Else
                    If ctlSub.Tag.ToString() = "Mandatory" And ctlSub.Text.ToString() = "" Then
                        ErrorProvider1.SetError(ctlSub, "This field can not be empty")

                        'unless the control does not have a value
                        ValidateMandatory = False
                        Exit For
                    End If
                End If
            End If
        Next
    End Function

    ' Purpose:  to make sure that a time like  2 is turned into 02:00
    Private Function FormatSingleFigureTime(ByVal pInput As String) As String
        Dim strNewString As String = pInput

        ' Only a non-blank value without a colon is changed. For example, "2" becomes "02:00" and
        ' "2:5" is left as it is.
        If Trim(pInput) <> String.Empty AndAlso pInput.IndexOf(":") = -1 Then
            strNewString = PadMinutesWithZero(strNewString & ":00")
        End If

        Return strNewString
    End Function

    ' Purpose:  to retrieve all control values associated with this objects
    '           double check that the user has entered valid time filed state
    Private Function IsValidAndGetControlValues() As Boolean
        With mIncident
            ' This returns before anything is copied into the incident, so invalid times never
            ' leave a partly updated incident.
            If Not IsValidTime(cmbEstimatedTime) Then
                ErrorProvider1.SetError(cmbEstimatedTime, "Invalid Time Entered. The time format should be 'hhh:mm'")
                Return False
            Else
                ErrorProvider1.SetError(cmbEstimatedTime, "")
                ErrorProvider1.SetError(cmdOK, "")
            End If
            If Not IsValidTime(cmbActualTime) Then
                ErrorProvider1.SetError(cmbActualTime, "Invalid Time Entered. The time format should be 'hhh:mm'")
                Return False
            Else
                ErrorProvider1.SetError(cmbActualTime, "")
                ErrorProvider1.SetError(cmdOK, "")
            End If

            .IncidentID = txtIncidentID.Text

            If dtpDateRequired.Checked Then
                .DateRequired = dtpDateRequired.Value.ToString
            Else
                .DateRequired = ""
            End If
            If dtpDateCompleted.Checked Then
                .DateCompleted = dtpDateCompleted.Value.ToString
            Else
                .DateCompleted = ""
            End If

            .AllocatedTo = txtAllocatedTo.Text
            .RequestedBy = txtRequestedBy.Text

            .Priority = cmbPriority.Text
            .Status = cmbStatus.Text

            .PNo = updPriorityNo.Text

            'Padd minutes with 0 wheh single digit. 
            .EstimatedHours = PadMinutesWithZero(cmbEstimatedTime.Text)
            .ActualHours = PadMinutesWithZero(cmbActualTime.Text)

            .DateUpdated = txtDateUpdated.Text
            .EmpUpdated = txtEmpUpdated.Text
            ' Tagged makes later loads skip SetDefaultValues, which would otherwise overwrite the
            ' saved status and priority.
            .Tagged = True
            .SendReply = chkSendReply.Checked
            .DestinationFolder = txtDestinationFolder.Text
            .AdditionalItem = chkAdditionalItem.Checked

            .Status = cmbStatus.Text

        End With

        ' The subject, including any IncidentID suffix, is written to the mail item only after
        ' every value has been copied.
        mIncident.OutlookItem.Subject = txtSubject.Text

        Return True
    End Function

    ' Purpose :remove ampersand from text
    ' date    : 2003.06.02
    Private Function RemSpecChar(ByVal pstrTextIn As String) As String
        ' The characters "&" and "=" are replaced by the digits of their codes, not removed. For
        ' example, "R&D=1" becomes "R38D611".
        pstrTextIn = Replace(pstrTextIn, Microsoft.VisualBasic.ChrW(38), CStr(38))
        pstrTextIn = Replace(pstrTextIn, Microsoft.VisualBasic.ChrW(61), CStr(61))

        Return pstrTextIn
    End Function

    Private Sub SaveIncident()

        ' The progress range restarts at 0..100 for the save steps.
        frmStatusDialog.Begin(0, 100)

        ' Flag to cancel event
        Dim blnError As Boolean

        ' If the destination path does not validate, nothing on the item is changed.
        If Not OutlookFolder.ValidateFolderPath(mastrDestinationFolder, txtDestinationFolder.Text) Then Exit Sub

        Try
            Dim objNewFolder As Outlook.MAPIFolder

            ' Tags are set just before ValidateMandatory, which reads them. Actual time is not
            ' mandatory when only saving.
            cmbActualTime.Tag = ""
            cmbEstimatedTime.Tag = "Mandatory"
            txtSubject.Tag = "Mandatory"
            txtAllocatedTo.Tag = "Mandatory"
            updPriorityNo.Tag = "Mandatory"
            cmbPriority.Tag = "Mandatory"

            If Not ValidateMandatory(Me) Then
                blnError = True
                Exit Sub
            End If

            ' The update stamp is refreshed before IsValidAndGetControlValues copies it into the
            ' incident.
            txtEmpUpdated.Text = Environ("USERNAME") & "/" & Environ("COMPUTERNAME")
            txtDateUpdated.Text = CStr(Now)

            frmStatusDialog.SetText("Getting Values from Screen")
            If IsValidAndGetControlValues() Then

                frmStatusDialog.SetText("Updating mail item")
                frmStatusDialog.StepTo(10)

                ' Any priority other than High or Low leaves the item's existing Importance
                ' unchanged.
                If cmbPriority.Text = "High" Then
                    mIncident.OutlookItem.Importance = Outlook.OlImportance.olImportanceHigh
                ElseIf cmbPriority.Text = "Low" Then
                    mIncident.OutlookItem.Importance = Outlook.OlImportance.olImportanceLow
                End If

                ' If the user properties fail to save, the item is not moved or logged and the
                ' form stays open.
                If Not mIncident.SaveUserProperties() Then
                    blnError = True
                    Exit Sub
                End If

                objNewFolder = OutlookFolder.FindCreateDestinationFolder(mastrDestinationFolder, True, True)

                'Will be nothing if no folders are provided.
                If Not objNewFolder Is Nothing Then
                    'Move to Folder
                    'Compare folder in which the item is to the FullFolderPath
                    If objNewFolder.FullFolderPath <> mIncident.OutlookItem.Parent.FullFolderPath Then
                        ' The item is moved only when both the folder path and the EntryID differ
                        ' from the destination.
                        If mIncident.OutlookItem.Parent.EntryID <> objNewFolder.EntryID Then
                            Try
                                mIncident.MoveMailItem(mobjMAPISession, objNewFolder)
                            Catch ex As COMException
                                ' Things to check: does the item still exist, has access been denied.
                                MessageBox.Show(ex.Message.ToString() & Environment.NewLine & _
                                    "The item was already deleted or removed, or Access was denied. Please check that you have the permissions to move the item.", _
                                    "Error Moving Items", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                        End If

                        ' Logging happens only when the destination differs from the current
                        ' folder. It runs even if the move above raised a COMException.
                        If EnableLogging Then
                            InsertIntoLogFile(mIncident.OutlookItem.Subject, txtDestinationFolder.Text, mIncident.OutlookItem.SentOn.ToString, _
                                mIncident.OutlookItem.UserProperties("DateCompleted"))
                        End If
                    End If
                Else
                    MessageBox.Show("Could not find destination folder, Incident was not moved.", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                'invalid values
                blnError = True
            End If

        Finally
            If Not frmStatusDialog Is Nothing Then frmStatusDialog.End()

            ' When validation fails, the form stays open so the user can correct entries.
            If Not blnError Then
                Me.Close()
            End If

        End Try
    End Sub

#End Region

End Class
