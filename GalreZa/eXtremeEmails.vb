' Adds a toolbar to the active Outlook explorer and handles its buttons. The buttons create
' incident forms from selected mail or post items, change a numeric PNo priority on items, apply a
' saved folder view, export the selection to Excel, and open the options, reports and
' morning-goals forms. One shared instance is made through GetInstance, and its constructor opens
' a CDO MAPI session. InitHandler must run next: it binds the explorer, works out whether Exchange
' is reachable, builds or rebinds the toolbar, and logs the session on. The toolbar and its
' buttons are added as non-temporary, so later runs find them by name and caption and rebind the
' WithEvents fields instead of adding them again. Shared globals such as gOutlookApp,
' gbolRegistered and gbolNoCDO link this class to the rest of the program, and gbolRegistered
' decides whether each button is enabled.
Imports System.Windows.Forms
Imports System.Collections
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports CYVETO.Framework.Configuration
Imports GalreZa.Configuration
Imports CYVETO.Framework.Threading
Imports CYVETO.Framework.WindowsUI
Imports CYVETO.Framework.Classes

Public Class eXtremeEmails
    Implements IDisposable

#Region "Private declarations"
    Public Const PR_EMS_AB_HOME_MTA As Integer = &H8007001E

    ''' <summary>
    ''' Set True at the end of the first Dispose call, so later calls skip the logoff and the
    ''' clearing of references.
    ''' </summary>
    Private _disposed As Boolean

    ''' <summary>
    ''' The toolbar this class owns, either created by CommandBarCreate or looked up by name in
    ''' HandleCommandBar.
    ''' </summary>
    Private mobjCommandBar As CommandBar
    ''' <summary>
    ''' The explorer's CommandBars collection, set by InitHandler and reCreateCommandBar. Its Count
    ''' bounds the loops in both existence checks, so it must be set before HandleCommandBar runs.
    ''' </summary>
    Private mcmdBars As CommandBars
    Private mobjMAPISession As Interop.MAPI.Session
    ''' <summary>
    ''' Cached Exchange reachability. The incident click handler reads this field directly, so it
    ''' uses whatever DetermineEXFlag last computed and does not check again.
    ''' </summary>
    Private mCanAccessExchange As Boolean
    Private intNewIncident As Integer

    ''' <summary>
    ''' Holds the single instance. The constructor is private, so GetInstance is the only way to
    ''' obtain one.
    ''' </summary>
    Private Shared sInstance As eXtremeEmails

#End Region

    ''' <summary>
    ''' Creates the instance on the first call and returns that same object on every later call.
    ''' </summary>
    Public Shared Function GetInstance() As eXtremeEmails
        If sInstance Is Nothing Then
            sInstance = New eXtremeEmails
        End If

        Return sInstance
    End Function

    ''' <summary>
    ''' If the session cannot be created, mobjMAPISession stays Nothing. The Logon call in
    ''' InitHandler then fails and lands in its catch-all handler.
    ''' </summary>
    Private Sub New()

        Try
            mobjMAPISession = New Interop.MAPI.Session()
            intNewIncident = 1

        Catch exCom As COMException
            ' One specific error number shows the COM message as it is. Any other COM failure is
            ' treated as a missing CDO library, and the user is offered a help page.
            If Err.Number = -2147417850 Then
                MessageBox.Show(exCom.Message, strProductName, _
                  MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If MessageBox.Show("The Microsoft CDO 1.21 Library has not been installed." & Environment.NewLine & _
                "CDO is part of Microsoft Office and needs to be selected. " & _
                 "Do you want to see the CYVETO Knowledge base article?", _
                "CDO Library not found", MessageBoxButtons.YesNo, _
                MessageBoxIcon.Information) = DialogResult.Yes Then

                    System.Diagnostics.Process.Start( _
                      "http://www.support.example/kb/KB.asp?KBID=Q757100")
                End If
            End If

            ' gbolRegistered is later passed as the Enabled value for every toolbar button, so a
            ' failed session leaves all the buttons disabled.
            gbolNoCDO = True
            gbolRegistered = False

        End Try

    End Sub

#Region " IDisposable Support "

    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ' Free your own state (unmanaged objects).
    ' Set large fields to null.
    ' If disposing is True, dispose all owned resources.
    Private Sub Dispose(ByVal disposing As Boolean)

        ' Only the first call does any work. A failure in Logoff is ignored so that shutdown can
        ' go on.
        If Not Me._disposed Then
            Try
                If Not mobjMAPISession Is Nothing Then
                    mobjMAPISession.Logoff()
                End If
            Catch ex2 As System.Exception
                ' Swallow the exception we dont need to abort when closing the app.
            End Try
            ' Setting a WithEvents field to Nothing also detaches its event handlers.
            mobjExplorer = Nothing
            mobjCommandBar = Nothing
            mobjMAPISession = Nothing
        End If
        Me._disposed = True
    End Sub

#End Region

    ''' <summary>
    ''' The explorer whose CommandBars collection holds the toolbar. DoesCommandBarExist and
    ''' DoesOldCommandBarExist index into it.
    ''' </summary>
    Private WithEvents mobjExplorer As Explorer

    ''' <summary>
    ''' Each button field is tied to a Click handler below. These fields must be reassigned whenever
    ''' the toolbar is created or found again; otherwise clicks on the controls never reach the
    ''' handlers.
    ''' </summary>
    Private WithEvents mcmdIncident As CommandBarButton
    Private WithEvents mcmdIncidentOptions As CommandBarButton
    Private WithEvents mcmdPriorityUp As CommandBarButton
    Private WithEvents mcmdPriorityDown As CommandBarButton
    Private WithEvents mcmdMorningGoals As CommandBarButton
    Private WithEvents mcmdReports As CommandBarButton
    Private WithEvents mcmdApplyView As CommandBarButton
    Private WithEvents mcmdExportExcel As CommandBarButton


    ''' <summary>
    ''' CommandBar Object
    ''' </summary>
    Public ReadOnly Property CommandBar() As CommandBar
        Get
            Return mobjCommandBar
        End Get
    End Property

    ''' <summary>
    ''' Flag used to toggle Exchange Functions
    ''' </summary>
    Public Property CanAccessExchange() As Boolean
        Get
            ' Every read runs DetermineEXFlag again. That method writes through the setter, not
            ' the getter, so the read refreshes the cached field without recursing.
            DetermineEXFlag()
            Return mCanAccessExchange
        End Get
        Set(ByVal Value As Boolean)
            mCanAccessExchange = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads Event handler and assings variable to active folder
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitHandler()
        Dim intCount As Integer

        ' Up to three attempts, 500 ms apart. The prompt appears on every failed attempt;
        ' answering Yes starts all three attempts over, and No stops them. There is no limit
        ' while the user keeps answering Yes.
        For intCount = 0 To 2
            Try
                'Let's try at least three times to activate the Explorer
                mobjExplorer = gOutlookApp.Application.ActiveExplorer()

            Catch objX As System.Exception
                If intCount >= 0 Then
                    Dim dlgResult As DialogResult
                    dlgResult = MessageBox.Show("CYVETO eXtreme Emails! require Outlook to be running. " & _
                                                "It appears Outlook is still trying to start." & vbCrLf & _
                                                "Do you want CYVETO eXtreme Emails! to wait for Outlook finish initializing?" & vbCrLf & _
                                                "Yes - CYVETO eXtreme Emails will keep trying to load" & vbCrLf & _
                                                "No - CYVETO eXtreme Emails will not load", _
                                                "Outlook not running yet", _
                                                MessageBoxButtons.YesNo, _
                                                MessageBoxIcon.Question)
                    ' Next makes -1 into 0.
                    If dlgResult = DialogResult.Yes Then
                        intCount = -1
                    Else
                        Exit For
                    End If
                End If
                ' Wait before the next attempt. Exit For below is reached only when ActiveExplorer
                ' returns without throwing.
                Threading.Thread.Sleep(500)
                Continue For
            End Try
            Exit For
        Next intCount
        ' The explorer is still Nothing when the user answered No, so no toolbar is built and no
        ' MAPI logon is made.
        If mobjExplorer Is Nothing Then Exit Sub


        ' This must be assigned before HandleCommandBar, because the existence checks loop up to
        ' this collection's Count.
        mcmdBars = mobjExplorer.CommandBars

        DetermineEXFlag()
        HandleCommandBar()

        'open MAPI session for READ files from MAPI folder
        Try
            ' Logs on with default profile arguments. Any failure, including a session left
            ' Nothing by the constructor, is reported as the Exchange server being unreachable.
            mobjMAPISession.Logon(, , , False)
        Catch
            MessageBox.Show("Cannot find Exchanger Server", _
                "Exchange server not found", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Checks if CYVETO eXtreme Emails! Commandbar exists
    ''' Also checks if an Old (Incident PRO) CommandBar exists
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub HandleCommandBar()

        ' The legacy toolbar only triggers a warning; setup carries on either way.
        If DoesOldCommandBarExist() Then
            MessageBox.Show("It appears that you still have CYVETO Incident PRO installed on your computer." & vbCrLf & _
                    "Running CYVETO Incident PRO alongside CYVETO eXtreme Emails! can cause unexpected behaviour." & vbCrLf & _
                    "Please Uninstall CYVETO Incident PRO" & vbCrLf & _
                    "Please read the KB article at http://www.support.example/kb on this if you need help", _
                    "Old version of CYVETO Incident PRO! found", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If

        ' A missing toolbar is created hidden and filled with new buttons. An existing one is
        ' looked up by name and its buttons are rebound by caption, but only when the field is
        ' still empty.
        If DoesCommandBarExist() = False Then
            CommandBarCreate()
            CommandBarAddItems(True)
        Else
            If mobjCommandBar Is Nothing Then
                mobjCommandBar = gOutlookApp.ActiveExplorer().CommandBars(INC_PRO_COMMANDBAR_NAME)
                CommandBarAddItems(False)
            End If

        End If

        ' Made visible only at the end, because CommandBarCreate adds the bar hidden while the
        ' buttons are added.
        mobjCommandBar.Visible = True

    End Sub

    Private Sub CommandBarAddItems(ByVal createButtons As Boolean)

        If createButtons Then
            ' The fifth argument, Temporary = False, keeps each button on the persisted toolbar.
            ' The captions set here are the keys GetButton later uses to find them.
            mcmdIncident = mobjCommandBar.Controls.Add(MsoControlType.msoControlButton, , , , False)
            AlterCmdBarButProps(mcmdIncident, 190, "Incident", "Generate Incident from selected item(s)", _
                     MsoButtonStyle.msoButtonIconAndCaption, _
                     INC_ON_ACTION, "CYVETO eXtreme Emails!", gbolRegistered)

            mcmdApplyView = mobjCommandBar.Controls.Add(MsoControlType.msoControlButton, , , , False)
            AlterCmdBarButProps(mcmdApplyView, 1020, "Apply View", "Recreate CYVETO eXtreme Emails! Custom View", _
                     MsoButtonStyle.msoButtonIconAndCaption, _
                     INC_ON_ACTION, "RecreateView", gbolRegistered)

            mcmdPriorityUp = mobjCommandBar.Controls.Add(MsoControlType.msoControlButton, , , , False)
            AlterCmdBarButProps(mcmdPriorityUp, 38, "Priority Up", "Increment Priority", _
                     MsoButtonStyle.msoButtonIconAndCaption, _
                    INC_ON_ACTION, "PriorityUp", gbolRegistered)

            mcmdPriorityDown = mobjCommandBar.Controls.Add(MsoControlType.msoControlButton, , , , False)
            AlterCmdBarButProps(mcmdPriorityDown, 40, "Priority Down", "Decrement Priority", _
                    MsoButtonStyle.msoButtonIconAndCaption, _
                    INC_ON_ACTION, "PriorityDown", gbolRegistered)

            mcmdReports = mobjCommandBar.Controls.Add(MsoControlType.msoControlButton, , , , False)
            AlterCmdBarButProps(mcmdReports, 593, "Reports", "Reports", _
                    MsoButtonStyle.msoButtonIconAndCaption, _
                    INC_ON_ACTION, "Reports", gbolRegistered)

            mcmdMorningGoals = mobjCommandBar.Controls.Add(MsoControlType.msoControlButton, , , , False)
            AlterCmdBarButProps(mcmdMorningGoals, 45, "Morning Goals", "Morning Goals", _
                    MsoButtonStyle.msoButtonIconAndCaption, _
                    INC_ON_ACTION, "MorningGoals", gbolRegistered)

            mcmdIncidentOptions = mobjCommandBar.Controls.Add(MsoControlType.msoControlButton, , , , False)
            AlterCmdBarButProps(mcmdIncidentOptions, 2135, "Options", "View Options property page", _
                    MsoButtonStyle.msoButtonIconAndCaption, _
                    INC_ON_ACTION, "Options", gbolRegistered)

            mcmdExportExcel = mobjCommandBar.Controls.Add(MsoControlType.msoControlButton, , , , False)
            AlterCmdBarButProps(mcmdExportExcel, 263, "Export Selection", "Export Current Selection to a New Excel Spreadsheet", _
                    MsoButtonStyle.msoButtonIconAndCaption, _
                    INC_ON_ACTION, "ExportToExcel", gbolRegistered)



        Else

            ' Rebinding by caption: a caption that no longer matches any control leaves that field
            ' Nothing, so that button's Click is not handled.
            mcmdIncident = GetButton("Incident", gbolRegistered)
            mcmdApplyView = GetButton("Apply View", gbolRegistered)
            mcmdPriorityUp = GetButton("Priority Up", gbolRegistered)
            mcmdPriorityDown = GetButton("Priority Down", gbolRegistered)
            mcmdReports = GetButton("Reports", gbolRegistered)
            mcmdMorningGoals = GetButton("Morning Goals", gbolRegistered)
            mcmdIncidentOptions = GetButton("Options", gbolRegistered)
            mcmdExportExcel = GetButton("Export Selection", gbolRegistered)

        End If

    End Sub

    ''' <summary>
    ''' Looks a control up by caption and applies the registration state to its Enabled value. On
    ''' ArgumentException nothing is returned, so the result is Nothing.
    ''' </summary>
    Private Function GetButton(ByVal buttonName As String, ByVal enableButton As Boolean) As CommandBarButton
        Try
            Dim objResult As CommandBarButton
            objResult = DirectCast(mobjCommandBar.Controls(buttonName), CommandBarButton)
            objResult.Enabled = enableButton
            Return objResult
        Catch ex As ArgumentException
        End Try
    End Function

    ''' <summary>
    ''' Sets every display and behaviour property in one place. Enabled comes from gbolRegistered at
    ''' each call site.
    ''' </summary>
    Private Sub AlterCmdBarButProps(ByRef pobjCommandBarButton As CommandBarButton, _
                                Optional ByVal plngFaceID As Integer = 190, _
                                Optional ByVal pstrCaption As String = "", _
                                Optional ByVal pstrToolTipText As String = "", _
                                Optional ByVal pmsoButtonStyle As MsoButtonStyle = Microsoft.Office.Core.MsoButtonStyle.msoButtonIconAndCaption, _
                                Optional ByVal pstrOnAction As String = "", _
                                Optional ByVal pstrTag As String = "", _
                                Optional ByVal pbolEnabled As Boolean = True)
        With pobjCommandBarButton
            .FaceId = plngFaceID
            .Caption = pstrCaption
            .TooltipText = pstrToolTipText
            .Style = pmsoButtonStyle
            .OnAction = pstrOnAction
            .Tag = pstrTag
            .Enabled = pbolEnabled
        End With
    End Sub

    Private Sub CommandBarCreate()

        ' The fourth argument, Temporary = False, makes the bar persist between Outlook sessions.
        ' This is why HandleCommandBar must also handle a bar that already exists.
        mobjCommandBar = gOutlookApp.ActiveExplorer().CommandBars.Add(INC_PRO_COMMANDBAR_NAME, MsoBarPosition.msoBarTop, , False)
        mobjCommandBar.Visible = False
    End Sub

    ''' <summary>
    ''' Walks the collection from 1 to Count, since Office collections are one-based, and matches on
    ''' the exact bar name.
    ''' </summary>
    Private Function DoesCommandBarExist() As Boolean
        Dim intNumberOfCommandBars As Integer
        Dim intCurCmdBarCount As Integer = 0


        intNumberOfCommandBars = 0

        intNumberOfCommandBars = mcmdBars.Count
        For intCurCmdBarCount = 1 To intNumberOfCommandBars
            ' Indexes mobjExplorer.CommandBars, which is the collection that mcmdBars was taken
            ' from, so both fields must be set.
            If INC_PRO_COMMANDBAR_NAME = mobjExplorer.CommandBars( _
                intCurCmdBarCount).Name Then

                Return True
            End If

        Next intCurCmdBarCount
        Return False
    End Function

    ''' <summary>
    ''' Same scan as DoesCommandBarExist, but for the legacy toolbar's fixed name.
    ''' </summary>
    Private Function DoesOldCommandBarExist() As Boolean
        Dim intNumberOfCommandBars As Integer
        Dim intCurCmdBarCount As Integer = 0


        intNumberOfCommandBars = 0

        intNumberOfCommandBars = mcmdBars.Count
        For intCurCmdBarCount = 1 To intNumberOfCommandBars
            If "CYVETO Incident PRO!" = mobjExplorer.CommandBars( _
                intCurCmdBarCount).Name Then

                Return True
            End If

        Next intCurCmdBarCount
        Return False
    End Function

    ''' <summary>
    ''' Determines if Exchange is enabled
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DetermineEXFlag()

        ' If UseExchange is False, the flag is set to False without touching MAPI.
        If UseExchange = False Then
            'this machine does not have exchange installed
            CanAccessExchange = False
            Exit Sub
        End If

        Dim objNS As Outlook.NameSpace = gOutlookApp.GetNamespace("MAPI")
        Try
            objNS = gOutlookApp.GetNamespace("MAPI")
            ' Offline is True while Outlook works offline, which gives False here. A connected
            ' session gives True, and any exception gives False.
            CanAccessExchange = (objNS.Offline = False)
        Catch ex As System.Exception
            CanAccessExchange = False

        Finally
            'Uninitialize MAPI'
            objNS.Logoff()
        End Try
    End Sub


#Region "Command Bar Click Events"

    ''' <summary>
    ''' Opens one incident form for each selected mail or post item, or brings forward the form
    ''' already open for that item.
    ''' </summary>
    Private Sub mcmdIncident_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) _
                Handles mcmdIncident.Click
        Dim objIncident As Incident
        Dim objFrmIncident As frmIncident
        Dim objOutlookItem As OutlookItem
        Dim objMAPIFolder As MAPIFolder
        Dim i As Integer
        Dim explorerSelectionCount As Integer

        Try

            objMAPIFolder = gOutlookApp.ActiveExplorer().CurrentFolder

            ' With no current folder, the default Inbox is passed to the form instead.
            If objMAPIFolder Is Nothing Then
                objMAPIFolder = gOutlookApp.Session.GetDefaultFolder(OlDefaultFolders.olFolderInbox)
            End If

            Cursor.Current = Cursors.WaitCursor
            Try

                'This loop processes each item in the Selection object
                explorerSelectionCount = gOutlookApp.ActiveExplorer().Selection.Count
            Catch ex As COMException
                'Check if the explorer is still open before incrementing the count
                If ex.Message = ErrorOutlookExplorerClosed Then
                    MessageBox.Show("You cannot create an Incident in this folder.", _
                     strProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    Throw ex
                End If
            End Try

            ' Selection is one-based. A COM error on any item leaves the loop, so later items are
            ' not processed.
            For i = 1 To explorerSelectionCount

                ' A Nothing result from OutlookItem.Create skips the item without a message.
                objOutlookItem = OutlookItem.Create(gOutlookApp.ActiveExplorer().Selection.Item(i))

                If Not objOutlookItem Is Nothing Then

                    objIncident = New Incident(objOutlookItem)

                    ' If a form is already open for this item, it is shown again through
                    ' FindFormByItem instead of creating a second one.
                    If Not objIncident.IsFormOpen Then
                        If TypeOf objOutlookItem Is MailItem Or _
                            TypeOf objOutlookItem Is PostItem Then
                            ' The theming scope covers creating and showing the form and is
                            ' disposed once Show returns.
                            Dim enableTheming As EnableThemingInScope = New EnableThemingInScope(True)
                            ' The form receives the shared MAPI session, the chosen folder and the
                            ' cached Exchange flag.
                            objFrmIncident = New frmIncident(objIncident, _
                            mobjMAPISession, objMAPIFolder, mCanAccessExchange)
                            With objFrmIncident
                                .CreateControl()
                                .Show()
                            End With
                            enableTheming.Dispose()
                        Else
                            MessageBox.Show("Item number " & i & " of items selected is not a Mail Item or Post Item and won't be processed.", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        objFrmIncident = FindFormByItem(objOutlookItem)
                        If Not objFrmIncident Is Nothing Then
                            objFrmIncident.Show()
                            objFrmIncident.Activate()
                        Else
                            MessageBox.Show("Logic Error occured : Could not find Open form", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If

                    End If
                    objIncident = Nothing
                End If
            Next

        Catch exCom As COMException
            ' Chosen by HRESULT. One code also replaces gcolOpenForms with an empty table, which
            ' forgets every tracked open form. Code 364 is ignored silently. Unlisted codes show
            ' two known Exchange messages as they are, and anything else with its stack trace.
            Select Case exCom.ErrorCode
                Case -2147467260
                    MessageBox.Show("You must select YES to enable CYVETO eXtreme Emails! to access the email message." _
                    & System.Environment.NewLine _
                    & "Alternatively click on options on the CYVETO eXtreme Emails! toolbar goto the Exchange tab " _
                    & "and enable Safe Outlook Library.", _
                    "Safe Outlook", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    gcolOpenForms = New Hashtable

                Case -2114715377
                    MessageBox.Show("Error occured attempting to read mailitems", _
                        "Read Files", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case 364 'New Mail arrived while we process it
                Case -2044460779
                    MessageBox.Show(exCom.Message, _
                    strProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -2147221227
                    MessageBox.Show("Connection was lost to the Exchange Server", _
                        strProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    If exCom.Message.StartsWith("The Microsoft Exchange Server computer is not available") Or _
                         exCom.Message.StartsWith("Network problems are preventing") Then
                        MessageBox.Show(exCom.Message, _
                            strProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show("Error:" + System.Environment.NewLine() + exCom.Message() + System.Environment.NewLine() + exCom.StackTrace, _
                            strProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
            End Select

        Finally
            ' Runs on every path, including the Exit Sub above, so the wait cursor is always
            ' reset.
            Cursor.Current = Cursors.Default
            objIncident = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Priority Down adds 1 to PNo; Priority Up below subtracts 1.
    ''' </summary>
    Private Sub mcmdPriorityDown_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles mcmdPriorityDown.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            ChangePriority(1)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub mcmdPriorityUp_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles mcmdPriorityUp.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            ChangePriority(-1)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Adds value to PNo on each selected item and saves it. For example, PNo 5 with Priority Up
    ''' becomes 4. PNo -100 with Priority Up would give -101, which is raised back to the floor of
    ''' -100.
    ''' </summary>
    Private Sub ChangePriority(ByVal value As Integer)
        Cursor.Current = Cursors.WaitCursor
        Dim i As Integer
        Dim objExplorer As Explorer = gOutlookApp.ActiveExplorer()
        Try
            For i = 1 To objExplorer.Selection.Count
                ' Selection items come back as Object, so UserProperties and save are resolved
                ' late, at run time.
                Dim objItem = objExplorer.Selection(i)
                ' Find returns Nothing when the item has no PNo. The property is then added as a
                ' number, and the third argument also adds it to the folder's fields.
                Dim udPNo As UserProperty = objItem.UserProperties.Find("PNo")
                If udPNo Is Nothing Then
                    Try
                        udPNo = objItem.UserProperties.Add("PNo", OlUserPropertyType.olNumber, True, OlUserPropertyType.olNumber)
                    Catch ex As COMException
                        ' This code means the folder already defines PNo with another type. Exit
                        ' For then also stops the remaining items. Other COM errors from Add are
                        ' ignored, and the update below still runs.
                        If ex.ErrorCode = -2147352567 Then
                            MessageBox.Show("The Priority Number (PNo) Field is already defined on this folder, but using the incorrect datatype." & Environment.NewLine & _
                                "Please remove this field from the current folder using the Outlook Field Chooser.", _
                                "Error Adding Field", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit For
                        End If
                    End Try
                End If

                objItem.UserProperties("PNo").Value = objItem.UserProperties("PNo").Value + value
                If objItem.UserProperties("PNo").Value < -100 Then
                    objItem.UserProperties("PNo").Value = -100
                End If

                ' Each item is saved as soon as it changes, so a failure later in the loop does
                ' not undo the earlier items.
                objItem.save()

            Next
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    'This function should return the total number of items inside a folder
    Private Function getNoOfItems(ByRef objFolder As Outlook.MAPIFolder) As Integer
        ' Counts the items in a folder and in all of its subfolders by calling itself for each
        ' subfolder. For example, 5 items plus subfolders holding 2 and 3 gives 10.
        Dim i As Integer

        getNoOfItems = 0
        getNoOfItems = objFolder.Items.Count
        For i = 1 To objFolder.Folders.Count()
            getNoOfItems = getNoOfItems + getNoOfItems(objFolder.Folders(i))
        Next i
    End Function

    'This proc will move folders from a Outlook folder object to another
    Private Sub MoveFilesFromToFolder(ByRef pobjFolderFrom As Outlook.MAPIFolder, ByRef pobjFolderTo As Outlook.MAPIFolder)
        Dim lngMail As Long
        Dim objFolder As Outlook.MAPIFolder
        Dim objSubFolder As Outlook.MAPIFolder
        Dim objMail As Object
        Dim intFolderCounter As Short

        'Move mail items
        lngMail = pobjFolderFrom.Items.Count
        ' Counts down from the last index, so moving an item out does not shift the indexes still
        ' to be visited.
        While lngMail >= 1
            objMail = pobjFolderFrom.Items.Item(lngMail)
            objMail.Move(pobjFolderTo)
            lngMail = lngMail - 1
        End While
        lngMail = pobjFolderFrom.Folders.Count
        While lngMail >= 1
            objFolder = pobjFolderFrom.Folders.Item(lngMail)

            'Deal with folders, only copy if the folder does not exist
            If OutlookFolder.FolderExists(pobjFolderTo.Folders, _
                objFolder.Name.ToString()) Then
                objSubFolder = pobjFolderTo.Folders.Item(objFolder.Name)
                MoveFilesFromToFolder(objFolder, objSubFolder)
            Else
                objFolder.MoveTo(pobjFolderTo)
            End If
            lngMail = lngMail - 1
        End While
        ' Removes the source subfolders that remain after the merges, going from the highest index
        ' down so that each removal leaves the lower indexes valid.
        For intFolderCounter = pobjFolderFrom.Folders.Count To 1 Step -1
            pobjFolderFrom.Folders.Remove(intFolderCounter)
        Next

    End Sub

    Private Sub mcmdIncidentOptions_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) _
    Handles mcmdIncidentOptions.Click
        Try
            ' The options dialog does not open while the tutorial is open.
            If Sample.IsTutorialOpen Then
                Sample.ShowTutorialOpenWarning()
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            Dim enableTheming As EnableThemingInScope = New EnableThemingInScope(True)
            Dim showoptions As FrmOptions = New FrmOptions()
            showoptions.CreateControl()
            ' ShowDialog is modal, so the theming scope is disposed only after the dialog closes.
            showoptions.ShowDialog()
            enableTheming.Dispose()

        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub


    Private Sub mcmdMorningGoals_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles mcmdMorningGoals.Click

        Try
            Cursor.Current = Cursors.WaitCursor

            ' A failed connection test only warns the user; the form still opens to work with
            ' local folders.
            If Not MailServer.TestConnection(Configuration.ServerName) Then
                MessageBox.Show("A connection to the mail server could not be established..." & vbCrLf & _
                  "Working with Local folders only", _
                strProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' TimeStart is stamped before the form is built.
            TimeStart = Now()

            Dim objMorningGoals As frmMorningGoals

            Dim enableTheming As EnableThemingInScope = New EnableThemingInScope(True)
            objMorningGoals = New frmMorningGoals
            ' The scope is disposed right after the form is constructed, before Show.
            enableTheming.Dispose()

            With objMorningGoals
                .Cursor = Cursors.WaitCursor
                .Show()
            End With

        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

    Private Sub mcmdApplyView_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles mcmdApplyView.Click
        ApplyView()
    End Sub

    Public Sub ApplyView()
        Dim strAddInPath As String

        Try
            Cursor.Current = Cursors.WaitCursor
            Dim strViewXMLFile As String
            ' Wraps the folder that is current when the button is clicked; the view is applied to
            ' it after the file is read.
            Dim objFolder As OutlookFolder = _
                    New OutlookFolder((gOutlookApp.ActiveExplorer.CurrentFolder))

            strAddInPath = AppDomain.CurrentDomain.BaseDirectory
            strViewXMLFile = IO.Path.Combine(strAddInPath, "GalreZaViewXML.xml")
            ' The view definition is read from GalreZaViewXML.xml in the add-in base folder.
            ' Without it nothing is changed, and the Finally block still resets the cursor.
            If Not File.Exists(strViewXMLFile) Then
                MessageBox.Show(strViewXMLFile & " was not found. Please check if the file exists.", _
                strProductName, MessageBoxButtons.OK)

                Exit Sub
            End If

            ' The whole XML file is read into one string and the reader is closed before the view
            ' is created.
            Dim objStream As StreamReader = New StreamReader(strViewXMLFile)


            Dim pstrViewXML As String = objStream.ReadToEnd()

            objStream.Close()
            ' Applied to the folder that was current at the time of the click, under the view name
            ' GalreZa.
            objFolder.CreateIncidentPROView(pstrViewXML, "GalreZa")

            objFolder = Nothing

        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub mcmdReports_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles mcmdReports.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim objReports As frmReport
            Dim enableTheming As EnableThemingInScope = New EnableThemingInScope(True)
            objReports = New frmReport()
            objReports.Show()
            enableTheming.Dispose()

        Catch ex As System.Exception
            ' Any failure while opening the reports form is shown with the application's product
            ' name.
            MessageBox.Show(ex.Message, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shared, so callers can get the log path without going through GetInstance.
    ''' </summary>
    Public Shared Function GetLogFilePath() As String
        Dim pstrLogPath As String
        pstrLogPath = LoggingFileName

        ' An empty LoggingFileName falls back to GalreZaLog.xml in the add-in base folder. For
        ' example, a base folder of \AddIn\ gives \AddIn\GalreZaLog.xml.
        If pstrLogPath = "" Then
            Dim pstrLogDir As String
            pstrLogDir = AppDomain.CurrentDomain.BaseDirectory
            pstrLogPath = _
            IO.Path.Combine(pstrLogDir, "GalreZaLog.xml")
        End If

        Return pstrLogPath


    End Function
#Region "Excel Export"
    ''' <summary>
    ''' Copies the selected Outlook items to the clipboard and pastes them into a new workbook in a
    ''' new Excel instance. The window becomes visible only if the paste looks filled or the user
    ''' confirms.
    ''' </summary>
    Private Sub mcmdExportExcel_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles mcmdExportExcel.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim objExcel As Excel.Application

            If gOutlookApp.ActiveExplorer().Selection.Count > 0 Then
                ' A separate Excel instance is started on each click.
                objExcel = New Excel.ApplicationClass()
                'Copy first selected mailitem
                gOutlookApp.ActiveExplorer().CommandBars("Edit").Controls("Copy").Execute()
                If Not objExcel Is Nothing Then
                    With objExcel
                        .Workbooks.Add()
                        ' Processes pending window messages between adding the workbook and
                        ' running Excel's Paste command.
                        System.Windows.Forms.Application.DoEvents()
                        .CommandBars("Edit").Controls("Paste").Execute()
                    End With
                    Dim rgStartOfPaste As Excel.Range = objExcel.Cells(1, 2)
                    ' An empty cell B1 is taken as a sign that the paste did not bring in item
                    ' columns, so the user is asked whether to keep the workbook.
                    If rgStartOfPaste.Value2 Is Nothing Then
                        Dim rgSubjectLine As Excel.Range = objExcel.Cells(1, 1)
                        Dim dlgResult As DialogResult
                        dlgResult = MessageBox.Show("You have not selected a Item or the Item Selection List is out of focus" & vbCrLf & "Are you sure yuo want to continue?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                        If dlgResult = DialogResult.Yes Then
                            objExcel.Visible = True
                        Else
                            ' On No, the Excel reference is released before leaving, without
                            ' making the window visible.
                            cleanExcel(objExcel)
                            Exit Sub
                        End If
                    Else
                        objExcel.Visible = True
                    End If
                Else
                    'Failed
                    MessageBox.Show("Could not open Excel on this machine", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                ' The reference is released after the window is made visible, so the user keeps
                ' working in Excel on their own.
                cleanExcel(objExcel)
            Else
                MessageBox.Show("Please select the items you wish to export to Excel", "Cannot export selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch exCom As COMException
            ' Any COM failure during the export is reported as an empty selection.
            MessageBox.Show("Please select the items you wish to export to Excel", "Cannot export selection", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Releases the COM reference to Excel and forces a garbage collection. The Excel window itself
    ''' is not closed here.
    ''' </summary>
    Private Sub cleanExcel(ByVal excelapp As Excel.Application)
        ReleaseComObject(excelapp)
        excelapp = Nothing
        GC.Collect()


    End Sub

#End Region

    ''' <summary>
    ''' Deletes the named toolbar from the active explorer and builds it again through
    ''' HandleCommandBar, then clears the explorer and bars fields.
    ''' </summary>
    Public Sub reCreateCommandBar()
        mobjExplorer = gOutlookApp.Application.ActiveExplorer()

        If mobjExplorer Is Nothing Then Exit Sub

        mcmdBars = mobjExplorer.CommandBars
        ' Cleared so that the old toolbar object is not kept after the delete below. Because the
        ' bar is then missing, HandleCommandBar creates a new one with new buttons and rebinds the
        ' WithEvents fields.
        mobjCommandBar = Nothing
        gOutlookApp.ActiveExplorer.CommandBars(INC_PRO_COMMANDBAR_NAME).Delete()

        HandleCommandBar()


        ' Both fields are left Nothing afterwards, which also detaches the explorer's events.
        ' Another existence check needs InitHandler or this method to set them again first.
        mobjExplorer = Nothing
        mcmdBars = Nothing
    End Sub
End Class
