' Completes an incident and handles the incident form's control events. CompleteIncident checks
' the destination path, the completed date and the mandatory fields, then saves the item's user
' properties. It sets the status to Completed, moves the Outlook item into a "zsCompleted"
' subfolder of the chosen destination, logs the result and lets SendReply draft a summary reply.
' The array mastrDestinationFolder is filled by cmdAlterDestination_Click and checked by both
' txtDestinationFolder_TextValidated and CompleteIncident. IsEstimatedTimeDirty is set by
' cmbEstimatedTime_LostFocus and read by checkDateCompleted. The remaining handlers keep the date
' pickers, the status, time and priority controls and the error markers consistent with one
' another.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports System.Data
Imports System.ComponentModel
Imports CYVETO.Status
Imports LanneTor.Components
Partial Friend Class frmIncident
  Inherits CYVETO.Framework.WindowsUI.BaseForm

  Private Sub CompleteIncident()
    ' Set when saving properties or drafting the reply fails, which keeps the form open so the
    ' user can retry.
    Dim blnError As Boolean
    ' Cleared when the item sits in the Outbox or the user declines to reply after a missing
    ' folder, which suppresses SendReply.
    Dim blnSendMail As Boolean = True
    Dim objDestinationFolder As Outlook.MAPIFolder
    Dim objOutlookDestinationFolder As OutlookFolder
    ' Guards the Move call, so the item is moved only when both the destination folder and its
    ' zsCompleted child were found.
    Dim blnCouldNotFindFolder As Boolean = False

    ' The dialog is closed in the Finally block, so every early Exit Sub below still ends it.
    frmStatusDialog.Begin(0, 100)
    Try
      ' Exit if destination folder is invalid
      If Not OutlookFolder.ValidateFolderPath(mastrDestinationFolder, txtDestinationFolder.Text) Then
        Exit Sub
      End If

      ' Replies cannot be made to items in the Outbox. The user either aborts or completes
      ' without a reply (blnSendMail False).
      If mIncident.OutlookItem.Parent.FolderPath.StartsWith(gOutlookApp.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderOutbox).FolderPath) Then
        If MessageBox.Show("You cannot send a reply to items in the Outbox. Complete the Incident anyway?", "Cannot send a reply", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) <> DialogResult.OK Then
          Exit Sub
        Else
          blnSendMail = False
        End If
      End If

      ' Ensure that the Completed date has been given a value
      If Not dtpDateCompleted.Checked Then
        MessageBox.Show("Please enter a completed date", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.ErrorProvider1.SetError(dtpDateCompleted, "Please enter a completed date")
        dtpDateCompleted.Focus()
      Else
        ' These tags are set just before ValidateMandatory(Me) inspects the form, so these six
        ' controls take part in that check on completion.
        txtSubject.Tag = "Mandatory"
        txtAllocatedTo.Tag = "Mandatory"
        cmbActualTime.Tag = "Mandatory"
        cmbEstimatedTime.Tag = "Mandatory"
        updPriorityNo.Tag = "Mandatory"
        cmbPriority.Tag = "Mandatory"

        If ValidateMandatory(Me) Then

          If Not IsValidAndGetControlValues() Then
            ' Invalid entries
          Else

            ' If the properties cannot be saved, the method stops before the status changes or the
            ' item moves, and the Finally block still closes the dialog.
            If Not mIncident.SaveUserProperties() Then
              blnError = True
              Exit Sub
            End If

            mIncident.Status = "Completed"

            frmStatusDialog.SetText("Getting Values from Screen")

            'Find Destination Folder
            objDestinationFolder = OutlookFolder.FindCreateDestinationFolder(mastrDestinationFolder, True, True)

            ' A missing destination marks the folder as not found; otherwise the wrapper is built
            ' so that the child folder can be looked up next.
            If objDestinationFolder Is Nothing Then blnCouldNotFindFolder = True Else objOutlookDestinationFolder = New OutlookFolder(objDestinationFolder)

            If Not objDestinationFolder Is Nothing Then
              ' Completed items go into a child named "zsCompleted" under the destination, and a
              ' Nothing result is treated as a missing folder.
              objDestinationFolder = objOutlookDestinationFolder.FindAndAddFolder("zsCompleted", True)

              If objDestinationFolder Is Nothing Then
                blnCouldNotFindFolder = True
              End If
            End If

            objOutlookDestinationFolder = Nothing

            ' When no folder was found and a reply is wanted, the user chooses whether to reply
            ' anyway, and Cancel turns the reply off. In every other case the item is moved (when
            ' a folder exists) and optionally logged.
            If objDestinationFolder Is Nothing And Me.chkSendReply.Checked Then
              If MessageBox.Show("Could not find destination folder, incident was not moved." & Environment.NewLine & " Do you still want to send a reply?", strProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> DialogResult.OK Then
                blnSendMail = False
                blnCouldNotFindFolder = True
              ElseIf objDestinationFolder Is Nothing And Not Me.chkSendReply.Checked Then
                'issue just a warning here.. either way the item will not be moved - which the user would be aware already
                MessageBox.Show("Could not find destination folder, incident was not moved.", strProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                blnCouldNotFindFolder = True
              End If
            Else
              eXtremeEmails.GetInstance()

              If Not blnCouldNotFindFolder Then
                mIncident.OutlookItem.Move(objDestinationFolder)
              End If

              If Configuration.EnableLogging Then
                If objDestinationFolder Is Nothing Then
                  ' With no folder found, the log records the typed path; otherwise it records the
                  ' full Outlook path of the zsCompleted folder.
                  InsertIntoLogFile(mIncident.OutlookItem.Subject, txtDestinationFolder.Text, mIncident.OutlookItem.SentOn.ToString(), mIncident.OutlookItem.UserProperties.Item("DateCompleted"))
                Else
                  InsertIntoLogFile(mIncident.OutlookItem.Subject, objDestinationFolder.FullFolderPath, mIncident.OutlookItem.SentOn.ToString(), mIncident.OutlookItem.UserProperties.Item("DateCompleted"))
                End If
              End If
            End If

            ' The form closes unless drafting the reply failed.
            If Me.chkSendReply.Checked And blnSendMail Then
              If SendReply(mIncident.OutlookItem) Then
                ' A completion sound plays only when a sound file is configured.
                If Configuration.SoundFile <> "" Then SimpleSound.Play(Configuration.SoundFile, False)
              Else
                blnError = True
              End If
            End If
            If Not blnError Then
              Me.Close()
            End If
          End If
        End If
      End If
    Finally
      objDestinationFolder = Nothing

      If Not frmStatusDialog Is Nothing Then
        frmStatusDialog.End()
      End If
    End Try
  End Sub

  ''' <summary>
  ''' Builds a reply (Reply All for mail, Reply for posts) and puts a completion summary at the top
  ''' of it: project path, completed date, and estimated and actual times. It then shows the draft
  ''' for the user to send. It returns False only when Outlook refuses to create the reply; items
  ''' with an empty sender name are skipped and still return True.
  ''' </summary>
  Private Function SendReply(ByVal pOutlookItem As OutlookItem) As Boolean

    Dim objReplyEmail As OutlookItem
    Dim strActualTime As String
    Dim strEstimatedTime As String
    Dim strDateCompleted As String
    Dim strDestinationFolder As String
    Dim strMsg As String
    Dim strHTMLBody As String
    Dim intBodyTagStart As Integer
    Dim intBodyTagEnd As Integer
    Dim strSignature As String

    With pOutlookItem
      If Not .SenderName = String.Empty Then
        Try
          If TypeOf pOutlookItem Is MailItem Then
            objReplyEmail = CType(pOutlookItem, MailItem).ReplyAll
          ElseIf TypeOf pOutlookItem Is PostItem Then
            objReplyEmail = CType(pOutlookItem, PostItem).Reply
          End If
        Catch ex As System.Exception
          ' Only this exact Outlook message is turned into a friendly notice and a False result;
          ' any other exception is rethrown to the caller.
          If ex.Message = "Could not send the message." Then
            MessageBox.Show("Could not send a reply. Please note that Outlook and " & strProductName & " cannot send a reply from the Outbox. Please move the item and try again.", "Could not send the item", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
          Else
            Throw ex
          End If
        End Try

        ' Both times are normalised through PadMinutesWithZero so they appear in the same hh:mm
        ' form as the labels.
        strEstimatedTime = basCYVETOUtils.PadMinutesWithZero(mIncident.EstimatedHours)
        strActualTime = basCYVETOUtils.PadMinutesWithZero(mIncident.ActualHours)
        strDateCompleted = mIncident.DateCompleted.ToString()
        strDestinationFolder = txtDestinationFolder.Text

        If objReplyEmail.BodyFormat = Outlook.OlBodyFormat.olFormatHTML Then
          strSignature = String.Empty
          strMsg = "Done. <br><br>" & strSignature & "<br><br><font face='tahoma' size='2'>-----   Generated By Fabrikam eXtreme Emails!  Version " & strVersion() & " -----<br>-----   The Simplest Project Management System Available ----<br>" & _
                      "<b>Project:</b> " & strDestinationFolder & _
                      "<br><b>Date:</b> " & strDateCompleted & _
                      "<br><b>Estimated Time</b> (hh:mm): " & strEstimatedTime & _
                      "<br><b>Actual Time</b> (hh:mm): " & strActualTime & " <br>----- <a href=""http://www.fabrikam.example/eXtremeEmails/"">www.fabrikam.example/eXtremeEmails/</a> ----- </font>"


          strHTMLBody = objReplyEmail.HTMLBody
          ' The summary goes just after the opening body tag, above the quoted text. For example,
          ' with "<html><body class=x>hi", "<body" is at 6, the next ">" is at 19, the insert
          ' point is 20, and the result is "<html><body class=x>" followed by the summary and
          ' "hi".
          intBodyTagStart = strHTMLBody.ToLower().IndexOf("<body")
          intBodyTagEnd = strHTMLBody.ToLower().IndexOf(">", intBodyTagStart) + 1

          ' When the computed end is 1 or less, the summary is prepended to the whole HTML
          ' instead.
          If intBodyTagEnd > 1 Then
            objReplyEmail.HTMLBody = strHTMLBody.Substring(0, intBodyTagEnd) & strMsg & strHTMLBody.Substring(intBodyTagEnd, strHTMLBody.Length - intBodyTagEnd)
          Else
            objReplyEmail.HTMLBody = strMsg & strHTMLBody
          End If
        Else
          ' Plain-text replies get the same summary, with line breaks, placed before the existing
          ' reply body.
          objReplyEmail.Body = "Done." & vbCrLf & vbCrLf & vbCrLf & "----- Generated By Fabrikam eXtreme Emails! Version " & strVersion() & " -----" & vbCrLf & _
                      "----- The Simplest Project Management System Available ----" & vbCrLf & _
                      "Project: " & strDestinationFolder & _
                      vbCrLf & "Date: " & strDateCompleted & _
                      vbCrLf & "Estimated Time (hh:mm): " & strEstimatedTime & _
                      vbCrLf & "Actual Time (hh:mm):" & strActualTime & _
                      vbCrLf & "-----  www.fabrikam.example/eXtremeEmails/  -----" & _
                      objReplyEmail.Body
        End If
        ' Display opens the draft for the user rather than sending it, so the user can edit the
        ' reply before it goes out.
        objReplyEmail.Display()
      End If
    End With
    Return True
  End Function

  ''' <summary>
  ''' Reloads the incident from Outlook and repopulates the form. Defaults are applied only to
  ''' untagged incidents, so values already stored on tagged ones are not overwritten. The Finally
  ''' block restores the cursor even if the refresh throws.
  ''' </summary>
  Private Sub cmdRefreshData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefreshData.Click
    Try
      Cursor.Current = Cursors.WaitCursor
      mIncident.Refresh()
      PopulateComboBoxes()
      SetControlValues()
      If Not mIncident.Tagged Then SetDefaultValues()
    Finally
      Cursor.Current = Cursors.Default
    End Try
  End Sub

  Private Sub cmdAlterDestination_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAlterDestination.Click
    Dim objDestinationFolder As Outlook.MAPIFolder

    ' PickFolder returns Nothing when the user cancels, which leaves the current destination
    ' unchanged.
    objDestinationFolder = mobjCYVETOIncPROFolder.Application.GetNamespace("MAPI").PickFolder
    If Not objDestinationFolder Is Nothing Then
      Dim objCYVETOFolder As New OutlookFolder(objDestinationFolder)
      mastrDestinationFolder = objCYVETOFolder.ReturnFolderNameArray()
      objCYVETOFolder = Nothing
      ' The path is shown as a UNC-style string; for example, parts {"Mailbox","Projects"} display
      ' as "\\Mailbox\Projects".
      Me.txtDestinationFolder.Text = "\\" & Join(mastrDestinationFolder, "\")
    End If

  End Sub

  Private Sub dtpDateRequired_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDateRequired.ValueChanged
    If dtpDateRequired.Checked Then
      dtpDateRequired.Format = DateTimePickerFormat.Short
    Else
      ' A custom format of a single space makes an unchecked picker look blank instead of showing
      ' a stale date.
      dtpDateRequired.Format = DateTimePickerFormat.Custom
      dtpDateRequired.CustomFormat = " "
    End If
  End Sub

  ''' <summary>
  ''' Ticking the completed date sets the status to completed and enables the actual-time box.
  ''' Unticking it restores the incident's saved status, or "To Do" if there is none, and clears the
  ''' related error markers. In both cases the OK button text is refreshed.
  ''' </summary>
  Private Sub dtpDateCompleted_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDateCompleted.ValueChanged
    If dtpDateCompleted.Checked Then
      dtpDateCompleted.Format = DateTimePickerFormat.Short
      cmbStatus.Text = "completed"
      cmbActualTime.Enabled = True
    Else
      cmbStatus.Text = mIncident.Status
      If cmbStatus.Text = "" Then cmbStatus.Text = "To Do"
      ErrorProvider1.SetError(cmbActualTime, "")
      ErrorProvider1.SetError(cmdOK, "")
      dtpDateCompleted.Format = DateTimePickerFormat.Custom
      dtpDateCompleted.CustomFormat = " "
      ErrorProvider1.SetError(Me.cmbActualTime, "")
    End If
    ChangeOKText()
  End Sub

  Private Sub EnableDisableCompletionControls()

  End Sub

  Private Sub frmIncident_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
    ' Removes this form from the form collection when it closes.
    RemoveFormFromCollection(Me)
  End Sub

  Private Sub txtSubject_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSubject.Validated
    ' The window caption follows the subject. Errors are cleared only for a non-empty subject, so
    ' an empty one keeps its marker.
    Me.Text = "Incident: " & txtSubject.Text

    If txtSubject.Text <> String.Empty Then
      Me.ErrorProvider1.SetError(txtSubject, "")
      Me.ErrorProvider1.SetError(cmdOK, "")
    End If
  End Sub

  Private Sub dtpDateCompleted_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDateCompleted.Validated
    Me.ErrorProvider1.SetError(dtpDateCompleted, "")
    Me.ErrorProvider1.SetError(cmdOK, "")

  End Sub

  Private Sub txtDestinationFolder_TextValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDestinationFolder.Validated
    ' The result is not used here; CompleteIncident repeats this check and stops if it fails.
    OutlookFolder.ValidateFolderPath(mastrDestinationFolder, txtDestinationFolder.Text)
  End Sub

  Private Sub cmbPriority_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPriority.SelectedIndexChanged
    SetPriorityValue()
  End Sub

  Private Sub SetPriorityValue()

    Dim objRow As DataRow

    Try
      ' Rows.Find looks up the Importance table by its primary key, using the priority text. A
      ' non-numeric "Value" falls back to 50, and a missing row leaves the number unchanged and
      ' warns the user.
      objRow = dsLookup.Tables("Importance").Rows.Find(cmbPriority.Text)
      If Not objRow Is Nothing Then
        If IsNumeric(objRow("Value").ToString) Then
          updPriorityNo.Value = Convert.ToInt16(objRow("Value").ToString)
        Else
          updPriorityNo.Value = 50
        End If
      Else
        MessageBox.Show("You appear to have an obsolete Priority Combo value set for this Incident. Please select a valid Priority from the list. ", "Invalid Priority", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      End If
    Finally
      ' The error markers are cleared in Finally, so they go away whatever the lookup found.
      Me.ErrorProvider1.SetError(Me.cmbPriority, "")
      Me.ErrorProvider1.SetError(Me.cmdOK, "")
    End Try

  End Sub

  ''' <summary>
  ''' Accepts an empty or Nothing control, or "h:m" with numeric parts and minutes from 0 to 59. For
  ''' example "2:30" is True, while "1:75" and "abc" are False. Exit Function returns the default
  ''' False, and only the first two colon parts are examined.
  ''' </summary>
  Private Function IsValidTime(ByVal pControl As Control) As Boolean
    Dim strSplit() As String

    If Not pControl Is Nothing AndAlso Not Trim(pControl.Text) = String.Empty Then
      If pControl.Text.IndexOf(":") = -1 Then
        Return False
      Else
        strSplit = Split(pControl.Text, ":")
        If Not IsNumeric(strSplit(0)) OrElse Not IsNumeric(strSplit(1)) Then
          Exit Function
        Else
          If CType(strSplit(1), Integer) > 59 OrElse CType(strSplit(1), Integer) < 0 Then
            Exit Function
          Else
            Return True
          End If
        End If
      End If
    Else
      Return True
    End If
  End Function

  Private Sub txtDestinationFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDestinationFolder.TextChanged
    ChangeOKText()
  End Sub

  Private Sub frmStatusDialog_CancelClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmStatusDialog.CancelClicked
    IsCancelled = True
  End Sub

  Private Sub ItemURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemURL.Click
    If ItemURL.Links.Count > 0 Then
      System.Diagnostics.Process.Start(ItemURL.Links(0).LinkData.ToString)
    End If
  End Sub

  Public Enum OutlookDisplayType
    User = 0
    RemoteUser = 6
  End Enum

  Private Sub btnResolveName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnResolveName.Click
    Dim objRec As Outlook.Recipient
    Dim objMailItem As MailItem
    If (Not mIncident Is Nothing) AndAlso (TypeOf mIncident.OutlookItem Is MailItem) Then
      objMailItem = CType(mIncident.OutlookItem, MailItem)
      ' The name is resolved by briefly adding it as a recipient of the incident's mail item. The
      ' resolved display name is copied back, and the recipient is deleted again so the item's
      ' recipient list is left as it was.
      objRec = objMailItem.Recipients.Add(txtAllocatedTo.Text)
      objRec.Resolve()
      If Not objRec.Name = String.Empty Then
        txtAllocatedTo.Text = objRec.Name
      End If
      objRec.Delete()
      objRec = Nothing
    Else
      MessageBox.Show("Cannot resolve name because item type is not a Mail Item", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
  End Sub

  ''' <summary>
  ''' Shared by the requested-by and allocated-to boxes. An empty allocated-to box is flagged on the
  ''' resolve button rather than on the box itself, while the other box is flagged on itself.
  ''' </summary>
  Private Sub txtTextboxes_TextChanged(ByVal s As Object, ByVal e As System.EventArgs) Handles txtRequestedBy.TextChanged, txtAllocatedTo.TextChanged
    Dim objControl As Control = CType(s, Control)
    If objControl.Name = "txtAllocatedTo" Then
      If objControl.Text = "" Then
        Me.ErrorProvider1.SetError(btnResolveName, "Required Field")
      Else
        Me.ErrorProvider1.SetError(btnResolveName, "")
        Me.ErrorProvider1.SetError(cmdOK, "")
      End If

    ElseIf objControl.Name = "txtActual" Then
      If dtpDateCompleted.Checked And objControl.Text = "" Then
        Me.ErrorProvider1.SetError(objControl, "Required Field")
      Else
        Me.ErrorProvider1.SetError(objControl, "")
        Me.ErrorProvider1.SetError(cmdOK, "")
      End If

    Else
      If objControl.Text = "" Then
        Me.ErrorProvider1.SetError(objControl, "Required Field")
      Else
        Me.ErrorProvider1.SetError(objControl, "")
        Me.ErrorProvider1.SetError(cmdOK, "")
      End If
    End If
  End Sub

  ''' <summary>
  ''' Returns True when the text is NOT a valid time and sets the error marker accordingly. "3:75"
  ''' reports that minutes must be under 60; "3" or "ab:cd" fail the conversion or the index into
  ''' the second part and report a format error.
  ''' </summary>
  Private Function checkTimeFormat(ByVal sender As Control) As Boolean
    Dim arrTime() As String
    arrTime = Split(sender.Text, ":")

    Try
      Dim intHours As Integer = CType(arrTime.GetValue(0), Integer)
      Dim intMinutes As Integer = CType(arrTime.GetValue(1), Integer)
      If intMinutes > 59 Then
        Me.ErrorProvider1.SetError(sender, "Minutes Should be less than 60")
        Return True
      End If
      Me.ErrorProvider1.SetError(sender, "")
      Return False
    Catch ex As System.Exception
      Me.ErrorProvider1.SetError(sender, "Not a valid time format (hh:mm)")
      Return True
    End Try
  End Function

  Private Sub cmbStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStatus.SelectedIndexChanged
    ' Any status other than exactly "Completed" clears and blanks the completed date.
    If cmbStatus.Text <> "Completed" Then
      dtpDateCompleted.Checked = False
      dtpDateCompleted.Format = DateTimePickerFormat.Custom
      dtpDateCompleted.CustomFormat = " "
    End If
  End Sub

  Private Sub updPriorityNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles updPriorityNo.TextChanged
    If updPriorityNo.Text = "" Then
      Exit Sub
    End If
    ' Clamps typed text into the control's range; for example, with a Maximum of 100, typing 150
    ' becomes "100". Empty text is left alone while the user edits.
    If CType(updPriorityNo.Text, Decimal) > updPriorityNo.Maximum Then
      updPriorityNo.Text = updPriorityNo.Maximum.ToString
    End If
    If CType(updPriorityNo.Text, Decimal) < updPriorityNo.Minimum Then
      updPriorityNo.Text = updPriorityNo.Minimum.ToString
    End If
  End Sub

  Private Sub cmbEstimatedTime_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEstimatedTime.Leave, cmbActualTime.Leave
    Dim objControl As Control
    ' Times are normalised and checked only for completed incidents, because they are optional
    ' otherwise.
    If dtpDateCompleted.Checked Then
      objControl = CType(sender, Control)
      objControl.Text = FormatSingleFigureTime(objControl.Text)
      objControl.Text = basCYVETOUtils.PadMinutesWithZero(objControl.Text)
      checkTimeFormat(objControl)
    Else
      ' if the incident is not marked as completed, the estimated and actual
      ' times are optional.
    End If
  End Sub

  ''' <summary>
  ''' Picking or typing an actual time implies the work is done, so the completed date is ticked
  ''' automatically.
  ''' </summary>
  Private Sub cmbActualTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbActualTime.SelectedIndexChanged
    If cmbActualTime.Text <> String.Empty Then
      checkDateCompleted()
    End If
  End Sub

  Private Sub cmbActualTime_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbActualTime.TextChanged
    If cmbActualTime.Text <> String.Empty Then
      checkDateCompleted()
    End If
  End Sub

  Private Sub checkDateCompleted()
    ' The date is stamped with the current time and ticked, which can in turn raise
    ' dtpDateCompleted_ValueChanged and update the status.
    dtpDateCompleted.Format = DateTimePickerFormat.Short
    dtpDateCompleted.Value = Now
    dtpDateCompleted.Checked = True

    ' The estimate is copied from the actual time only when the user has not typed an estimate and
    ' the incident has none stored.
    If Not IsEstimatedTimeDirty AndAlso mIncident.EstimatedHours = String.Empty AndAlso cmbActualTime.Text <> String.Empty Then
      cmbEstimatedTime.Text = cmbActualTime.Text
    End If
  End Sub

  Private Sub cmbEstimatedTime_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEstimatedTime.LostFocus
    ' The flag records whether the estimate box held text when it last lost focus, which is what
    ' checkDateCompleted reads.
    If cmbEstimatedTime.Text <> String.Empty Then
      IsEstimatedTimeDirty = True
    Else
      IsEstimatedTimeDirty = False
    End If
  End Sub

End Class
