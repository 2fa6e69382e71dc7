' Shows an Outlook folder tree where the user ticks folders for a morning goals mail, restores
' ticks saved in two XML check files, and passes the chosen options to a generator that runs
' behind a progress dialog. On load, the saved selections are read into DataSets. The Inbox tree
' is then built by readFolderName, followed by either the public folder tree or the offline
' favorites. readFolderName ticks each node whose short path appears in either saved table, and
' deeper subfolders are read only when a node is expanded, through a dummy child node.
' FoldersSelected starts from the saved row counts, and the AfterCheck handler then keeps it in
' step. When generation completes, mailCompleted closes the form, shows and saves the mail and
' stores its entry ID.
Option Explicit On 

Imports System.Windows.Forms
Imports System.Xml
Imports System.IO
Imports CYVETO.Framework.WindowsUI
Imports Microsoft.Office.Interop.Outlook

Public Class frmMorningGoals

#Region "Variables"
    ''' <summary>
    ''' doMGCheckFileLoad fills this DataSet from MorningGoalsLocalCheck.xml. The table field below
    ''' is then replaced by its "MGCheck" table, or by Nothing if the file has no such table, and
    ''' every later use checks for Nothing.
    ''' </summary>
    Private dsLocalSelection As DataSet = New DataSet
    Private mLocalSelection As DataTable = New DataTable

    ''' <summary>
    ''' Same pair as above, for MorningGoalsPublicCheck.xml.
    ''' </summary>
    Private dsPublicSelection As DataSet = New DataSet
    Private mPublicSelection As DataTable = New DataTable

    ''' <summary>
    ''' Each MAPIFolder the form opens is appended here for later release: the Inbox, the public
    ''' root or favorites, and each subfolder read by readFolderName.
    ''' </summary>
    Private mMapiFolders As New ArrayList
    Private numberSelectedFolders As Integer
    ''' <summary>
    ''' Counts the subfolder nodes built by readFolderName, including lazily expanded ones and
    ''' hidden zsCompleted entries. The count is shown in the load-time label.
    ''' </summary>
    Private FolderCount As Integer

    Private MGCheckFileNameLocalFolders As String
    Private MGCheckFileNamePublicFolders As String
    ''' <summary>
    ''' doMGCheckFileLoad writes these templates out when a check file is missing. They are also
    ''' handed to the generator in btnOk_Click.
    ''' </summary>
    Private MGCheckLocalFolders As MGCheckXML = New MGCheckXML
    Private MGCheckPublicFolders As MGCheckXML = New MGCheckXML
    Private Summary As String
    Private ImportantItems As Items
    Private IsCancelled As Boolean = False
    Private Const StartHiddenTag As String = "IncidentPROCompletedStart"
    ''' <summary>
    ''' Load seeds this from the saved row counts returned by doCheckPreviousMGItems. Each
    ''' AfterCheck event then raises or lowers it by one, and it is formatted into lblNoFolders.
    ''' </summary>
    Private FoldersSelected As Integer = 0
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub 'New

    ''' <summary>
    ''' Walks the subtree depth first, releasing each child's folder before the node's own. A node
    ''' whose Tag is not a MAPIFolder ends the walk there, so its children are never visited.
    ''' </summary>
    Private Sub ReleaseFolder(ByVal tn As TreeNode)
        If tn.Tag IsNot Nothing And TypeOf tn.Tag Is MAPIFolder Then
            For Each tn2 As TreeNode In tn.Nodes
                ReleaseFolder(tn2)
            Next
            ReleaseComObject(tn.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Disposing closes the form without running the generator.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Packs both option check boxes, the folder tree, both check file paths and both check
    ''' templates into one argument array, in that order. ProgressForm then runs the generator with
    ''' it, and the generator reports back through MailCreationCompleted, which mailCompleted
    ''' handles.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.IsCancelled = False

            Dim MailGenerator As MorningGoalsGenerator
            MailGenerator = New MorningGoalsGenerator()
            AddHandler MailGenerator.MailCreationCompleted, AddressOf mailCompleted

            ' Run Gauge through ProgressForm
            Dim progress As New ProgressForm("Morning Goals Generation Status")
            Dim arguments As Object() = New Object() {Me.chkIncludeSelection, chkIncludePrior, tvFolders, _
                                                      MGCheckFileNameLocalFolders, MGCheckFileNamePublicFolders, _
                                                      MGCheckLocalFolders, MGCheckPublicFolders}
            progress.ShowExceptionsAndPause = False
            ' Because ThrowExceptions is set, a generator failure comes out of ShowDialog, is
            ' rethrown and leaves this handler. The Finally still restores the cursor.
            progress.ThrowExceptions = True
            progress.AutoClose = True
            progress.CancelEnabled = False
            Try
                progress.ShowDialog(MailGenerator, arguments)
            Catch ex As Exception
                Throw (ex)
            End Try

        Finally
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the generator raises MailCreationCompleted. Save comes before EntryID is read,
    ''' because an Outlook item has no entry ID until it is saved. The ID is kept in Configuration
    ''' as the previous morning goals mail.
    ''' </summary>
    Friend Sub mailCompleted(ByVal MailItem As MailItem)
        Me.Close()
        MailItem.Display()
        MailItem.Save()
        Configuration.PreviousMorningGoalsEntryID = MailItem.EntryID
    End Sub

    ''' <summary>
    ''' Base Form Load
    ''' </summary>
    Private Sub frmMorningGoals_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mapiNameSpace As [NameSpace]
        Dim pMapiFolder As MAPIFolder

        Dim pNode As TreeNode
        Dim oPublicFolders As MAPIFolder
        Dim i As Integer

        Try

            Me.Cursor = Cursors.WaitCursor

            ' Both check boxes start from the stored configuration. chkIncludeSelection may change
            ' again below, once the Explorer selection has been counted.
            chkIncludePrior.Checked = Configuration.IncludePriorMorningGoals
            chkIncludeSelection.Checked = Configuration.IncludeSelectedMorningGoals

            ' Both check files sit in the application base directory, for example
            ' <base>\MorningGoalsLocalCheck.xml.
            Dim batchFolder As String = AppDomain.CurrentDomain.BaseDirectory
            MGCheckFileNameLocalFolders = Path.Combine(batchFolder, "MorningGoalsLocalCheck.xml")
            MGCheckFileNamePublicFolders = Path.Combine(batchFolder, "MorningGoalsPublicCheck.xml")

            ' Read previously saved check file.
            doMGCheckFileLoad(MGCheckFileNameLocalFolders, MGCheckLocalFolders, True)
            doMGCheckFileLoad(MGCheckFileNamePublicFolders, MGCheckPublicFolders, False)

            mLocalSelection = dsLocalSelection.Tables("MGCheck")
            mPublicSelection = dsPublicSelection.Tables("MGCheck")

            mapiNameSpace = gOutlookApp.GetNamespace("MAPI")

            ' Load Inbox
            pMapiFolder = mapiNameSpace.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderInbox)

            ' Add this folder to global track for later release
            mMapiFolders.Add(pMapiFolder)
            ' The item count is appended to the node text. That is why CheckNodes matches saved
            ' names with StartsWith rather than equality.
            pNode = New TreeNode("Inbox (" & pMapiFolder.Items.Count & ")")


            pNode.Tag = pMapiFolder        'store a pointer to the folder.

            ' Ticked before it joins the tree, so AfterCheck does not count it on top of the
            ' saved rows counted below.
            If Not (mLocalSelection Is Nothing) Then
                If mLocalSelection.Select("FolderName='Inbox'").Length > 0 Then
                    pNode.Checked = True
                End If
            End If
            ' The subfolders are read next with "Inbox" as the path root, so each child is looked
            ' up as Inbox\<name> after GetShortPath.
            tvFolders.Nodes.Add(pNode)

            'Read through sub folder names
            readFolderName(pMapiFolder, pNode, "Inbox")
            pNode.Expand()

            ' When Exchange is reachable, the full public folder tree is shown. Otherwise only
            ' Public Folders/Favorites is shown, or a red placeholder node that the AfterCheck
            ' handler will not let be ticked.
            If eXtremeEmails.GetInstance.CanAccessExchange Then
                Try
                    ' Load Public Folders
                    pMapiFolder = mapiNameSpace.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olPublicFoldersAllPublicFolders)
                    If pMapiFolder Is Nothing Then
                        ' Returning here, or from the Catch below, still runs the outer Finally.
                        ' It does, however, skip the selection count and the restoring of saved
                        ' ticks further down.
                        Exit Sub
                    End If

                    ' Add this folder to global track for later release
                    mMapiFolders.Add(pMapiFolder)

                    ' The displayed name also serves as the second path segment, so
                    ' doCheckPreviousMGItems walks saved rows of the form Public Folders/<this
                    ' name>/... from this node.
                    pNode = New TreeNode(pMapiFolder.Name)
                    pNode.Tag = pMapiFolder
                    tvFolders.Nodes.Add(pNode)

                    'Read through sub folder names
                    readFolderName(pMapiFolder, pNode, "Public Folders/" & pNode.Text)
                    pNode.Expand()
                Catch ex As Exception
                    Exit Sub
                End Try
            Else
                'Not online so replace folder tree with favourites only.
                oPublicFolders = mapiNameSpace.Folders("Public Folders")
                Try
                    ' A COMException while opening Favorites is treated as absent, and the red
                    ' offline placeholder is added instead.
                    pMapiFolder = CType(oPublicFolders.Folders("Favorites"), MAPIFolder)
                Catch ex As System.Runtime.InteropServices.COMException
                    pMapiFolder = Nothing
                End Try
                If pMapiFolder IsNot Nothing Then
                    ' Add this folder to global track for later release
                    mMapiFolders.Add(pMapiFolder)

                    pNode = New TreeNode(pMapiFolder.Name)
                    pNode.Tag = pMapiFolder
                    tvFolders.Nodes.Add(pNode)

                    'Read through sub folder names
                    readFolderName(pMapiFolder, pNode, "Public Folders/Favorites")
                    pNode.Expand()
                Else
                    pNode = New TreeNode("Public Folders (Unavailable as Offline)")
                    pNode.ForeColor = Color.Red
                    tvFolders.Nodes.Add(pNode)
                End If
                ReleaseComObject(oPublicFolders)
            End If

            ' This code checks for selected emails
            i = CheckSelection()
            ' Two or more selected mails tick the option, while exactly one only enables it. With
            ' none, neither setting is changed here. The count also fills the {0} placeholder of
            ' the format string held in the check box's Tag.
            If i > 1 Then
                chkIncludeSelection.Checked = True
            End If

            If i > 0 Then
                chkIncludeSelection.Enabled = True
            End If

            chkIncludeSelection.Text = String.Format(chkIncludeSelection.Tag, i)

            ' pNode is now the last root node added, so only saved paths beneath that node are
            ' resolved there (see doCheckPreviousMGItems). The public table uses the same node.
            FoldersSelected += doCheckPreviousMGItems(mLocalSelection, pNode)

            ' Public rows are restored and counted only when Exchange is reachable. Otherwise only
            ' the local table's rows add to FoldersSelected.
            If eXtremeEmails.GetInstance.CanAccessExchange Then
                FoldersSelected += doCheckPreviousMGItems(mPublicSelection, pNode)
            End If

            lblNoFolders.Text = String.Format(lblNoFolders.Tag, FoldersSelected)

            ' TimeStart is set outside this form. The label shows the whole seconds between it and
            ' now, together with FolderCount.
            TimeEnd = Now

            ' Display Time used to load
            lblTimeTaken.Text = String.Format(lblTimeTaken.Tag, DateDiff(DateInterval.Second, TimeStart, TimeEnd), FolderCount)
        Catch ex As Exception
            ' Any failure while building the tree ends here with a message box, and nodes already
            ' added stay in the tree.
            MessageBox.Show(ex.Message & vbNewLine & "Or cannot access Exchange Server", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Arrow
            ReleaseComObject(mapiNameSpace)
        End Try
    End Sub

    Private Sub llblRulesToBetterEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblRulesToBetterEmail.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example/Methodology/RulestoSuccessfulProjects.aspx#MorningGoals")
    End Sub

    ''' <summary>
    ''' Setting Checked to False on the placeholder raises AfterCheck again with the node unchecked.
    ''' That call takes the second branch and exits, so the counter never moves for that node.
    ''' </summary>
    Private Sub tvFolders_AfterChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFolders.AfterCheck
        If e.Node.Text = "Public Folders (Unavailable as Offline)" And e.Node.Checked Then
            e.Node.Checked = False
            Exit Sub
        ElseIf e.Node.Text = "Public Folders (Unavailable as Offline)" And Not e.Node.Checked Then
            Exit Sub
        End If

        If e.Node.Checked Then
            FoldersSelected += 1
        Else
            FoldersSelected -= 1
        End If

        lblNoFolders.Text = String.Format(lblNoFolders.Tag, FoldersSelected)

    End Sub

    ''' <summary>
    ''' The theming scope stays open for the whole modal dialog and is disposed only after the
    ''' dialog closes.
    ''' </summary>
    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ThemeScope As New GalreZa.XPThemesForCOMAddins.EnableThemingInScope(True)
        Dim oFrmOptions As New GalreZa.FrmOptions()

        oFrmOptions.CreateControl()

        oFrmOptions.ShowDialog()

        ThemeScope.Dispose()

    End Sub
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim xReg As New CYVETO.Registration2003.Registration(enmTypeOfUses, intNoOfTrialUses, strProductName, strVersion(), strDescription, strDocoLink, strCYVETOProductsLink)
        xReg.ShowAbout()
    End Sub
    Private Sub mnuKB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.vendor.example/kb/")
    End Sub
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Lazy loading: readFolderName gives a node that has subfolders a single untagged "dummy"
    ''' child, so the node shows an expander. On first expansion the placeholder is removed and the
    ''' real children are read, using the folder's own FolderPath as the path root. Later expansions
    ''' find real children and exit.
    ''' </summary>
    Private Sub tvFolders_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvFolders.BeforeExpand
        Dim folder As MAPIFolder = CType(e.Node.Tag, MAPIFolder)
        Dim node As TreeNode = e.Node

        If folder Is Nothing Then
            Exit Sub
        End If

        If node.Nodes.Count <> 1 Then
            Exit Sub
        End If
        If node.Nodes(0).Text = "dummy" And node.Nodes(0).Tag Is Nothing Then
            'Read through sub folder names
            node.Nodes.RemoveAt(0)
            readFolderName(folder, node, folder.FolderPath)
        End If
    End Sub

    ''' <summary>
    ''' The Check is to visually check if the previously saved folders are displayed to the user.
    ''' The Tree nodes are Expanded and Checked.
    ''' </summary>
    ''' <param name="FolderName">Folder Name</param>
    ''' <param name="MainNode">Node</param>
    Private Sub CheckOnPreviouslySelectedMorningGoalsFolders(ByVal FolderName() As String, ByVal MainNode As TreeNode)
        Dim i As Integer
        Dim currentNode As TreeNode = MainNode
        Dim last As Boolean

        ' Index 0 is "Public Folders" and index 1 is MainNode's own name, so the walk starts at 2.
        ' For example, Public Folders/Root/Team/Goals expands the child starting with "Team", then
        ' ticks its child starting with "Goals". A path with fewer than three segments does
        ' nothing.
        For i = 2 To FolderName.GetUpperBound(0)

            ' Only the final segment is ticked; earlier segments are only expanded.
            If i = FolderName.GetUpperBound(0) Then
                last = True
            End If

            ' When a segment has no match, currentNode stays where it is and the next segment is
            ' searched under the same node.
            If Not (CheckNodes(FolderName(i), currentNode, last) Is Nothing) Then
                currentNode = CheckNodes(FolderName(i), currentNode, last)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Check Node
    ''' </summary>
    ''' <param name="FolderName">Folder Name</param>
    ''' <param name="MainNode">Node</param>
    ''' <param name="Checked">Check for Checked</param>
    Private Function CheckNodes(ByVal FolderName As String, ByVal MainNode As TreeNode, ByVal Checked As Boolean) As TreeNode
        ' Returns the first direct child whose text starts with the name, after expanding it and
        ' ticking it if Checked is set. With no match the result stays Nothing. Prefix matching
        ' lets "Team" find "Team (12)", and likewise "Teamwork (3)" if that child comes first.
        For Each node As TreeNode In MainNode.Nodes
            If node.Text.StartsWith(FolderName) Then
                If Checked = True Then
                    node.Checked = True
                    numberSelectedFolders += 1
                End If
                node.Expand()

                CheckNodes = node
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the number of items selected in the active Outlook Explorer. It returns 0 when there
    ''' is no Explorer, or when reading the selection fails with the explorer-closed message. Any
    ''' other COM error reaches the Load handler's message box.
    ''' </summary>
    Private Function CheckSelection() As Integer
        Dim count As Integer
        Dim explorer As Explorer = gOutlookApp.ActiveExplorer
        If explorer Is Nothing Then Return 0
        Try
            count = explorer.Selection.Count

        Catch ex As System.Runtime.InteropServices.COMException
            If ex.Message = ErrorOutlookExplorerClosed Then

            Else
                Throw ex
            End If
        End Try
        Return count
    End Function

    ''' <summary>
    ''' Returns how many saved rows count toward FoldersSelected, and along the way ticks saved
    ''' public paths under mainNode. When Exchange is reachable, rows under Public Folders/Favorites
    ''' are left out of the count; otherwise they are counted. For example, with three rows, one of
    ''' them Public Folders/Favorites/Team, online gives 3 - 1 = 2 and offline gives 3.
    ''' </summary>
    Private Function doCheckPreviousMGItems(ByVal dtselection As DataTable, ByVal mainNode As TreeNode) As Integer
        Dim count As Integer = 0
        Dim Row As DataRow

        Dim tokens() As String

        ' This is for the purpose of filtering out the Favorites folders so as to not count them.
        If Not (dtselection Is Nothing) Then
            For Each Row In dtselection.Rows
                tokens = Split(CType(Row.Item("FolderName"), String), "/")
                ' A FolderName with no "/" splits into one token, so tokens(1) throws and that row
                ' is not counted as a favorite.
                Try
                    If tokens(0) = "Public Folders" And tokens(1) = "Favorites" Then
                        count += 1
                    End If
                Catch ex As IndexOutOfRangeException

                End Try
                ' Only a path under mainNode ("Public Folders/<its name>/...") is walked from it;
                ' Inbox paths are ticked as readFolderName reads their folders.
                If tokens(0) = "Public Folders" AndAlso UBound(tokens) > 0 AndAlso tokens(1) = mainNode.Text Then
                    CheckOnPreviouslySelectedMorningGoalsFolders(tokens, mainNode)
                End If
            Next
        End If


        Dim totalCount As Integer

        If Not (dtselection Is Nothing) Then
            If eXtremeEmails.GetInstance.CanAccessExchange Then
                totalCount = dtselection.Rows.Count - count
            Else
                totalCount = dtselection.Rows.Count
            End If
        Else
            totalCount = 0
        End If

        Return totalCount
    End Function

    ''' <param name="filePath">MorningGoalsLocalCheck.xml or MorningGoalsPublicCheck.xml</param>
    ''' <param name="check">MGCheckXML</param>
    ''' <param name="local">Boolean</param>
    ''' <remarks>
    ''' Create the file.  To live in the same path as the .dll
    ''' </remarks>
    Private Sub doMGCheckFileLoad(ByVal filePath As String, ByVal check As MGCheckXML, ByVal local As Boolean)
        ' A missing check file is first created from the template, so ReadXml normally finds one.
        ' The FileNotFoundException branch repeats the write and the read once. Other read errors
        ' propagate to the Load handler.
        If Not File.Exists(filePath) Then
            check.WriteXml(filePath)
        End If

        Try
            If local Then
                dsLocalSelection.ReadXml(filePath)
            Else
                dsPublicSelection.ReadXml(filePath)
            End If
        Catch ex As System.IO.FileNotFoundException
            check.WriteXml(filePath)
            If local Then
                dsLocalSelection.ReadXml(filePath)
            Else
                dsPublicSelection.ReadXml(filePath)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Adds one node per readable subfolder of pFolder under pParentNode, sorted by folder name.
    ''' pPathName is the parent's path; each child's path is pPathName\&lt;name&gt;, passed through
    ''' GetShortPath and looked up in both saved tables. Load uses it for root folders and
    ''' BeforeExpand uses it for lazy children.
    ''' </summary>
    Private Sub readFolderName(ByVal pFolder As MAPIFolder, ByVal pParentNode As TreeNode, ByVal pPathName As String)

        Try
            Dim oFolders As Microsoft.Office.Interop.Outlook.Folders
            Dim oSubfolder As MAPIFolder = Nothing
            Dim i As Integer
            Dim ChildNode As TreeNode
            Dim ChildNodePathName As String
            Dim SubfolderArray As New ArrayList
            Dim cText As String
            Dim isLocked As Boolean = False
            
            ' Get sub folders of parent

            'Access the Folders collection of this folder.
            oFolders = pFolder.Folders
            'Enumerate the Folders collection
            For i = 1 To oFolders.Count
                ' FolderEntry is a structure, so Nothing here is its default value with empty
                ' fields, and the assignments below fill this local copy.
                Dim sf As FolderEntry = Nothing
                isLocked = False
                Try
                    Dim oFolder As MAPIFolder = oFolders.Item(i)

                    'add this folder to global track for later release
                    mMapiFolders.Add(oFolder)

                    sf.FolderName = oFolder.Name
                    sf.FolderObject = oFolder
                    oSubfolder = sf.FolderObject

                    If Not oSubfolder Is Nothing Then
                        cText = oSubfolder.Name
                    End If
                Catch ex As System.Runtime.InteropServices.COMException
                    ' A folder Outlook cannot open is recognised only by this exact message and is
                    ' skipped. Any other COM error leaves readFolderName entirely.
                    If ex.Message = "Could not open the item. Try again." Then
                        isLocked = True
                    Else
                        Throw ex
                    End If
                End Try

                Try
                    ' A folder that could not be opened is left out, so its count is not read.
                    If Not isLocked Then cText += " (" & oSubfolder.Items.Count & ")"
                Catch ex As System.Runtime.InteropServices.COMException
                    ' A folder whose item count cannot be read is also marked locked, so it is
                    ' left out of the tree despite the "(Unknown)" text.
                    cText += " (Unknown)"
                    isLocked = True
                End Try

                sf.FolderNodeText = cText
                If Not isLocked Then
                    SubfolderArray.Add(sf)
                End If
            Next            'For i = 1 to oFolders.Count
            ReleaseComObject(oFolders)

            'Generate in Tree view
            SubfolderArray.Sort()
            ' The sort uses FolderEntry.CompareTo, which orders by folder name alone, so node
            ' order ignores the item counts in the node text.
            For i = 0 To SubfolderArray.Count - 1
                ChildNode = New TreeNode
                Dim sf As FolderEntry = CType(SubfolderArray(i), FolderEntry)
                oSubfolder = sf.FolderObject

                ChildNode.Text = sf.FolderNodeText
                ChildNode.Tag = oSubfolder

                ' GetShortPath already doubles apostrophes, so a name like "Client's" does not break
                ' the DataTable.Select filter. A node is ticked if either saved table lists its short
                ' path.
                ChildNodePathName = pPathName & "\" & oSubfolder.Name

                ChildNodePathName = OutlookFolder.GetShortPath(ChildNodePathName)

                ' These ticks are set before the node is attached to its parent, so, as with the
                ' Inbox root, they do not reach the AfterCheck counter.
                If Not (mLocalSelection Is Nothing) Then
                    If mLocalSelection.Select("FolderName='" & ChildNodePathName & "'").Length > 0 Then
                        ChildNode.Checked = True
                        numberSelectedFolders += 1
                    End If
                End If

                If Not (mPublicSelection Is Nothing) Then
                    If mPublicSelection.Select("FolderName='" & ChildNodePathName & "'").Length > 0 Then
                        ChildNode.Checked = True
                        numberSelectedFolders += 1
                    End If
                End If

                ' HACK to remove the zsCompleted folder node.
                If Not ChildNode.Text.StartsWith("zsCompleted") Then
                    ' A zsCompleted node is built and counted but never attached, so it cannot be
                    ' seen or ticked.
                    pParentNode.Nodes.Add(ChildNode)
                End If
                'Add any subfolders of the subfolder
                'Only add if contain subfolders to avoid having not expanded section
                oFolders = oSubfolder.Folders
                ' A placeholder child makes the node expandable without reading deeper now, and
                ' BeforeExpand later swaps it for the real subfolders. A folder whose only
                ' subfolder is zsCompleted gets no placeholder, because that child would be hidden
                ' anyway.
                If oFolders.Count > 0 Then
                    If oFolders.Count = 1 AndAlso _
                    oFolders.Item(1).Name = "zsCompleted" Then
                    Else
                        ChildNode.Nodes.Add("dummy")
                    End If
                End If
                ReleaseComObject(oFolders)
                ' Counted for every built node, hidden or not, and shown in the load-time label.
                FolderCount += 1

            Next            'For i = 0 to SubfolderArray.Count - 1
        Finally
        End Try
    End Sub


    Private Structure FolderEntry
        Implements System.IComparable

        Public FolderName As String
        Public FolderObject As MAPIFolder
        Public FolderNodeText As String
        ''' <summary>
        ''' Orders entries by FolderName using String.CompareTo. Nothing, or any object that is not
        ''' a FolderEntry, compares as equal.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            If obj Is Nothing Then
                Return 0
            Else
                If (TypeOf (obj) Is FolderEntry) Then
                    Dim other As FolderEntry = DirectCast(obj, FolderEntry)
                    Return Me.FolderName.CompareTo(other.FolderName)
                Else
                    Return 0
                End If
            End If
        End Function
    End Structure

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim generator As MorningGoalsGenerator = New MorningGoalsGenerator()
    End Sub
End Class
