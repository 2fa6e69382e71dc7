Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.Xsl
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports CYVETO.Framework.WindowsUI
Imports Microsoft.Office.Interop.Outlook

''' <summary>
''' Progress worker that reads selected items and checked folders into a DataSet, writes the
''' folder check lists, turns the DataSet into XML and then HTML, and raises
''' MailCreationCompleted with the resulting mail.
''' </summary>
Public Class MorningGoalsGenerator
    Implements IProgressWorker

    Private Const ItemsInCheckedFolders As String = "zsItemsInCheckedFolders"
    Private chkIncludeSelection As CheckBox
    Private chkIncludePrior As CheckBox

    Private tvFolders As TreeView

    Private Message As String

    Private MGCheckFileNameLocalFolders As String
    Private MGCheckFileNamePublicFolders As String
    Private MGCheckLocalFolders As MGCheckXML
    Private MGCheckPublicFolders As MGCheckXML

    Public Delegate Sub MailCreationCompletedEventHandler(ByVal e As MailItem)
    Public Event MailCreationCompleted As MailCreationCompletedEventHandler

    Public Sub Start(ByVal ParamArray args() As Object) Implements IProgressWorker.Start
        Me.CreateMorningGoals(args)
    End Sub

    Public Sub [Stop]() Implements IProgressWorker.Stop
        ' no need to implement this yet
    End Sub

    Public Event ProgressChanged As ProgressChangedEventHandler Implements IProgressWorker.ProgressChanged

    Public Sub OnProgressChanged(ByVal e As ProgressChangedEventArgs)
        RaiseEvent ProgressChanged(Me, e)
    End Sub

    Private Sub CreateMorningGoals(ByVal ParamArray args() As Object)
        ' Start must pass, in this order: the two check boxes, the folder tree, the local and
        ' public check file names, and the two MGCheckXML sets. Any other order fails the
        ' casts.
        chkIncludeSelection = CType(args(0), CheckBox)
        chkIncludePrior = CType(args(1), CheckBox)

        ' assigning values from parent form
        tvFolders = CType(args(2), TreeView)
        MGCheckFileNameLocalFolders = args(3).ToString()
        MGCheckFileNamePublicFolders = args(4).ToString()
        MGCheckLocalFolders = CType(args(5), MGCheckXML)
        MGCheckPublicFolders = CType(args(6), MGCheckXML)

        ' Settings are saved first, so a read-only config file stops the run before any
        ' Outlook folder is read.
        SaveMorningGoalsSettings()

        ' Enabled decides whether the Outlook selection is read at all. Checked is tested
        ' again in GenerateMorningGoals before any selected item is used.
        If chkIncludeSelection.Enabled Then
            ' Need to make sure the window has focus
            GenerateMorningGoals(basGlobals.gOutlookApp.ActiveExplorer().Selection)
        Else
            ' pass Nothing for the Outlook Selection
            GenerateMorningGoals(Nothing)
        End If
    End Sub

    Private Sub SaveMorningGoalsSettings()
        Try
            Configuration.IncludePriorMorningGoals = chkIncludePrior.Checked
            Configuration.IncludeSelectedMorningGoals = chkIncludeSelection.Checked
        Catch ex As System.Configuration.ConfigurationException
            ' This exception gets raised when the user tries to start the app
            ' with a read-only .config file
            If TypeOf ex.InnerException Is UnauthorizedAccessException Then
                ' Rewrapped so the caller sees an UnauthorizedAccessException with a readable
                ' message. Any other configuration error is thrown again.
                Throw New UnauthorizedAccessException("The Settings.Config File could not be accessed. Please check if it is read only and try again. Your settings were not saved.")
            End If
            Throw ex
        End Try

    End Sub

    Private Sub GenerateMorningGoals(ByVal pSelection As Selection)
        ' Create a dataset which will contain multiple tables. Each table will hold the incidents from a given folder.
        Dim MorningGoalsData As DataSet = New DataSet("MorningGoals")
        Dim MorningGoalsSummaryTable As MorningGoalsSummary = New MorningGoalsSummary()
        ' generate a summary table with all the folders
        MorningGoalsSummaryTable.Tables(0).TableName = "MorningGoalsSummary"
        ' A DataTable can belong to only one DataSet, so the typed table is copied.
        ' GetMorningGoalsSummary casts new rows of this copy to MorningGoalsSummaryRow, so the
        ' copy has to stay that typed table.
        MorningGoalsData.Tables.Add(MorningGoalsSummaryTable.Tables(0).Copy())
        ' Place all the selected items in a table
        If Not pSelection Is Nothing Then
            If chkIncludeSelection.Checked Then
                OnProgressChanged(New ProgressChangedEventArgs("Reading Selected Items", 5))

                Dim SelectedFolder As MAPIFolder = basGlobals.gOutlookApp.ActiveExplorer().CurrentFolder
                Dim SelectedFolderPath As String = SelectedFolder.FolderPath
                ' labels the summary with ... All Public Folders ...
                Dim TempTable As DataTable = basCYVETOUtils.CreateIncidentSummaryTable()

                If SelectedFolderPath.IndexOf("\\Public Folders\All Public Folders") = 0 Then
                    ' Drops the leading "\\" and turns separators into slashes, so "\\Public
                    ' Folders\All Public Folders\Team\Bugs" becomes "Public Folders/All Public
                    ' Folders/Team/Bugs".
                    TempTable.TableName = SelectedFolderPath.Substring(2, SelectedFolderPath.Length - 2).Replace("\", "/")
                Else
                    TempTable.TableName = parentFolders(SelectedFolderPath)
                End If

                If Not pSelection Is Nothing Then

                    Dim SelectedItems As DataView = basCYVETOUtils.AddOutlookItemsToDataView(TempTable, pSelection)
                    MorningGoalsData.Tables.Add(SelectedItems.Table)

                    ' This is used to make sure the Summary Table has a value for selected items parent folder count (Do not remove this!)
                    If SelectedFolder.Name <> "Inbox" Then
                        ' The Inbox summary row is always added after this block, so skipping
                        ' it here keeps the Inbox from appearing twice.
                        GetMorningGoalsSummary(SelectedFolder, MorningGoalsData)
                    End If
                End If
            End If
        End If

        ' list contains items in other folders checked
        ' this table has to be the last table input into the Dataset
        Dim ItemsInCheckedFoldersTable As DataTable = New DataTable(ItemsInCheckedFolders)
        MorningGoalsData.Tables.Add(ItemsInCheckedFoldersTable)


        ' Iterate through checked folders of the TreeView to add Incidents
        Dim MorningGoalsNameSpace As [NameSpace] = basGlobals.gOutlookApp.GetNamespace("MAPI")
        Dim InboxFolder As MAPIFolder = MorningGoalsNameSpace.GetDefaultFolder(OlDefaultFolders.olFolderInbox)

        OnProgressChanged(New ProgressChangedEventArgs("Generating Summary for Inbox", 10))

        GetMorningGoalsSummary(InboxFolder, MorningGoalsData)

        OnProgressChanged(New ProgressChangedEventArgs("Generating Morning Goals", 50))


        ' Reading the items under Local Folders
        readRootNode(tvFolders.Nodes(0), tvFolders.Nodes(0).Text.Substring(0, tvFolders.Nodes(0).Text.IndexOf("(") - 1).Trim(), MorningGoalsData, True)
        ' readRootNode handles the checked root itself and readTreeView handles only its
        ' descendants, so both calls are needed. pFirst True sends their check rows to the
        ' local-folders list.
        readTreeView(tvFolders.Nodes(0), tvFolders.Nodes(0).Text.Substring(0, tvFolders.Nodes(0).Text.IndexOf("(") - 1).Trim(), MorningGoalsData, True)

        ' Reading the items under Public Folders
        If tvFolders.Nodes.Count > 1 Then
            readTreeView(tvFolders.Nodes(1), "Public Folders/" & tvFolders.Nodes(1).Text, MorningGoalsData)
        End If

        ' Written only after the traversal has added this run's checked folders. The public
        ' list is written only when Exchange can be reached.
        MGCheckLocalFolders.WriteXml(MGCheckFileNameLocalFolders)
        If eXtremeEmails.GetInstance().CanAccessExchange Then
            MGCheckPublicFolders.WriteXml(MGCheckFileNamePublicFolders)
        End If
        OnProgressChanged(New ProgressChangedEventArgs("Applying XSL Transformation", 70))

        ' Create the XML to send into the XSL Transformation
        ' It's passed in as a string
        Dim xpDoc As XmlDocument = createXmlFromDataset(MorningGoalsData)
        Message = transformXSL(xpDoc)

        CreateEmail(Message, chkIncludePrior.Checked)
        OnProgressChanged(New ProgressChangedEventArgs("Morning Goals generated", 100))

    End Sub


    ''' <summary>
    ''' Walks the tree depth first and recurses into every child, checked or not, so a checked
    ''' folder under an unchecked parent is still read. Recursive calls hand pFirst on, so every
    ''' level of the local tree goes to the local list; in the public tree the check row goes to
    ''' the local list only when the parent path is "Public Folders/Favorites".
    ''' </summary>
    Private Function readTreeView(ByVal pParentNode As TreeNode, ByVal pPathName As String, ByRef pDataSet As DataSet, Optional ByVal pFirst As Boolean = False) As Boolean
        Dim lPathName As String
        Dim lFolder As TreeNode
        Dim lMGCheckFolder As MGCheckXML.MGCheckRow

        For Each lFolder In pParentNode.Nodes
            ' Make sure we don't get folders with # in them
            If lFolder.Text.IndexOf("(") = -1 Then
                lPathName = pPathName & "/" & lFolder.Text
            Else
                ' Strips the trailing count, so "Bugs (3)" becomes "Bugs". The cut ends one
                ' character before "(" so the space is dropped.
                lPathName = pPathName & "/" & lFolder.Text.Substring(0, lFolder.Text.IndexOf("(") - 1).Trim()
            End If
            ' A check row is recorded for every checked folder, including one whose table is
            ' skipped below as a duplicate.
            If lFolder.Checked Then
                ' Add the folder to the XML document
                If pFirst Or pPathName = "Public Folders/Favorites" Then
                    lMGCheckFolder = MGCheckLocalFolders.MGCheck.NewMGCheckRow()
                    lMGCheckFolder.FolderName = lPathName
                    MGCheckLocalFolders.MGCheck.AddMGCheckRow(lMGCheckFolder)
                Else
                    lMGCheckFolder = MGCheckPublicFolders.MGCheck.NewMGCheckRow()
                    lMGCheckFolder.FolderName = lPathName
                    MGCheckPublicFolders.MGCheck.AddMGCheckRow(lMGCheckFolder)
                End If

                ' Iterate through the subfolder and add items to the data set

                Dim TempTable As DataTable = basCYVETOUtils.CreateIncidentSummaryTable()
                TempTable.TableName = lPathName

                ' Ensure we aren't going to add it to the dataset again.
                Dim tableAlreadyExists As Boolean = False
                Dim currDataTable As DataTable
                ' DataSet table names must be unique and adding a duplicate throws. A folder
                ' already added, for example as the selection's folder, is skipped along with
                ' its summary row.
                For Each currDataTable In pDataSet.Tables
                    If currDataTable.TableName = TempTable.TableName Then
                        ' In this case, we don't want this table added to the dataset again (doing so would duplicate it)
                        tableAlreadyExists = True
                    End If
                Next

                If Not tableAlreadyExists Then
                    pDataSet.Tables.Add(basCYVETOUtils.AddOutlookItemsToDataView(TempTable, CType(lFolder.Tag, MAPIFolder).Items).Table)

                    ' Populate the Summary Table
                    GetMorningGoalsSummary(CType(lFolder.Tag, MAPIFolder), pDataSet)
                End If
            End If
            readTreeView(lFolder, lPathName, pDataSet, pFirst)
        Next
    End Function


    Private Function readRootNode(ByVal pParentNode As TreeNode, ByVal pPathName As String, ByRef pDataSet As DataSet, Optional ByVal pFirst As Boolean = False) As Boolean
        ' Need to add at root too
        Dim lPathName As String = pPathName
        Dim lMGCheckFolder As MGCheckXML.MGCheckRow
        Dim tempTable As DataTable = basCYVETOUtils.CreateIncidentSummaryTable()

        If pParentNode.Checked Then
            If pFirst Then
                lMGCheckFolder = MGCheckLocalFolders.MGCheck.NewMGCheckRow()
                lMGCheckFolder.FolderName = lPathName
                MGCheckLocalFolders.MGCheck.AddMGCheckRow(lMGCheckFolder)
                tempTable.TableName = lPathName
                Dim tableAlreadyExists As Boolean = False
                Dim currDataTable As DataTable
                For Each currDataTable In pDataSet.Tables
                    If currDataTable.TableName = tempTable.TableName Then
                        tableAlreadyExists = True
                    End If
                Next
                If Not tableAlreadyExists Then
                    pDataSet.Tables.Add(basCYVETOUtils.AddOutlookItemsToDataView(tempTable, CType(pParentNode.Tag, MAPIFolder).Items).Table)
                End If
            Else
                lMGCheckFolder = MGCheckPublicFolders.MGCheck.NewMGCheckRow()
                lMGCheckFolder.FolderName = lPathName
                MGCheckPublicFolders.MGCheck.AddMGCheckRow(lMGCheckFolder)
                tempTable.TableName = lPathName
                pDataSet.Tables.Add(basCYVETOUtils.AddOutlookItemsToDataView(tempTable, CType(pParentNode.Tag, MAPIFolder).Items).Table)
                ' Populate the Summary Table
                GetMorningGoalsSummary(CType(pParentNode.Tag, MAPIFolder), pDataSet)
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds one summary row with total and high-importance counts for a non-empty folder. A
    ''' Nothing or empty folder adds no row. The return value is never set, so callers always
    ''' get Nothing.
    ''' </summary>
    Public Function GetMorningGoalsSummary(ByVal pFolder As MAPIFolder, ByRef pDataset As DataSet) As Object
        Dim numberOfImportantItems As String = "0"

        If Not pFolder Is Nothing Then
            If pFolder.Items.Count > 0 Then
                Dim importantItems As Items = pFolder.Items.Restrict("[Importance] = 'High'")
                If Not importantItems Is Nothing Then
                    numberOfImportantItems = importantItems.Count.ToString()
                End If
                Dim dr As MorningGoalsSummary.MorningGoalsSummaryRow = CType(pDataset.Tables("MorningGoalsSummary").NewRow(), MorningGoalsSummary.MorningGoalsSummaryRow)
                ' Only the Inbox keeps its bare name, which getFirstSummary tests for. Other
                ' names come from parentFolders so they match the ends of the table names.
                If pFolder.Name <> "Inbox" Then
                    dr.FolderName = parentFolders(pFolder.FolderPath)
                Else
                    dr.FolderName = pFolder.Name
                End If
                dr.TotalItemCount = CStr(pFolder.Items.Count)
                dr.ImportantItemCount = numberOfImportantItems
                pDataset.Tables("MorningGoalsSummary").Rows.Add(dr)
            End If
        End If
    End Function

    ' This is a quick hack. This should be put in a plain text file/xml document for easy editing in future.
    Public Function parentFolders(ByVal folderPath As String) As String
        ' Reduces an Outlook folder path to the slash form used in table and summary names.
        ' "\\Public Folders\All Public Folders\Team\Bugs" splits to a last part of "Team\Bugs"
        ' and gives "Team/Bugs". "\\Personal Folders\Projects\Alpha" has no split match, so
        ' the regex strips "\\Personal Folders\" and it gives "Projects/Alpha".
        Dim oPath() As String = Split(folderPath, "\Public Folders\All Public Folders\", -1, CompareMethod.Binary)
        Dim regexObj As Regex = New Regex("\\\\(.*?)\\")
        Dim sourcestring As String = oPath(oPath.Length - 1)
        Dim matchResults As Match = regexObj.Match(sourcestring)

        If matchResults.Success Then
            sourcestring = sourcestring.Substring(matchResults.Length)
        End If

        Return Replace(sourcestring, "\", "/")
    End Function

    Public Sub CreateEmail(ByVal email As String, ByVal pIncludePriorMorningGoals As Boolean)
        Dim itemIndex As Integer
        Dim strEmailBody As String
        Dim sentItemsFolder As MAPIFolder = basGlobals.gOutlookApp.GetNamespace("MAPI").GetDefaultFolder(OlDefaultFolders.olFolderSentMail)
        Dim myNewMail As MailItem
        Dim previousMorningGoal As MailItem = Nothing

        Dim morningGoalSent As Boolean = False
        If pIncludePriorMorningGoals Then
            Try
                OnProgressChanged(New ProgressChangedEventArgs("Including Previous Morning Goals", 90))

                Dim previousMorningGoalsEntryID As String = Configuration.PreviousMorningGoalsEntryID
                ' When an ID is stored, the subject search is not used even if that item is
                ' gone or unsent. A new mail is started instead.
                If previousMorningGoalsEntryID <> String.Empty Then
                    previousMorningGoal = GetSentItem(previousMorningGoalsEntryID)

                    If previousMorningGoal IsNot Nothing AndAlso previousMorningGoal.Sent Then
                        morningGoalSent = True
                    End If
                Else
                    ' The subjects matched here include the one given to every generated mail
                    ' below.
                    Dim sentItems As Items = sentItemsFolder.Items.Restrict("[Subject] = 'Morning Goals' Or [Subject] = 'Morning Goal'")
                    ' Sorting newest first means the first entry that is a MailItem is the
                    ' latest prior goals email. Other item types are skipped.
                    sentItems.Sort("Created", True)

                    For itemIndex = 1 To sentItems.Count
                        Dim item As MailItem = TryCast(OutlookItem.Create(sentItems(itemIndex)), MailItem)

                        If item IsNot Nothing Then
                            previousMorningGoal = item

                            morningGoalSent = True
                            Exit For
                        End If
                    Next
                End If
            Finally
            End Try
        Else
            pIncludePriorMorningGoals = False
        End If

        Dim signatureFooter As String = "<br><br><font face='Verdana' size='2'>-----   Generated By CYVETO eXtreme Emails! Version " & basGlobals.strVersion() & "<br>" & "-----The Simplest Project Management System Available ----<br>" & "----- <a href=""http://www.vendor.example/eXtremeEmails/"">www.vendor.example/eXtremeEmails/</a></font>"

        If morningGoalSent Then
            ' Need to check wether the Prior Morning Goals were created on the same day as the Outlook system time
            Dim tempBody As String = previousMorningGoal.HTMLBody
            ' Forward leaves the recipients empty and quotes the prior body. The recipients
            ' are therefore copied over, and the new report goes in after the BODY tag, above
            ' the quoted text.
            myNewMail = previousMorningGoal.Forward()
            strEmailBody = InsertTextToOldEmail(email & signatureFooter, myNewMail.HTMLBody)

            myNewMail.HTMLBody = strEmailBody
            myNewMail.To = previousMorningGoal.To
            myNewMail.CC = previousMorningGoal.CC
            myNewMail.BCC = previousMorningGoal.BCC
        Else
            ' No prior email was found. Let's create a new one.
            myNewMail = CType(OutlookItem.Create(basGlobals.gOutlookApp.CreateItem(OlItemType.olMailItem)), MailItem)
            strEmailBody = email & signatureFooter
            myNewMail.Body = ""
            myNewMail.HTMLBody = strEmailBody
        End If

        myNewMail.BodyFormat = OlBodyFormat.olFormatHTML
        myNewMail.Subject = "Morning Goals"
        ' The mail is neither displayed, saved nor sent here; that is left to handlers of this
        ' event.
        RaiseEvent MailCreationCompleted(myNewMail)
    End Sub

    Private Function GetSentItem(ByVal previousMorningGoalsEntryID As String) As MailItem
        Try
            ' GetItemFromID raises COMException when the entry no longer exists. Either
            ' failure yields Nothing, so a new email is created.
            Return CType(OutlookItem.Create( _
                basGlobals.gOutlookApp.Session.GetItemFromID(previousMorningGoalsEntryID, Missing.Value)), MailItem)
        Catch ex As COMException
            ' Previous Morning Goals were deleted by the user
            Return Nothing
        Catch ex As InvalidCastException
            ' Prior Morning Goals are not an e-mail
            Return Nothing
        End Try
    End Function


    Private Function InsertTextToOldEmail(ByVal pEmail As String, ByVal pOldEmail As String) As String
        ' The match ends at the BODY tag's own ">"; the report is inserted right after it.
        Dim regexObj As Regex = New Regex("<BODY[^>]*>", RegexOptions.IgnoreCase)
        Dim matchResults As Match = regexObj.Match(pOldEmail)

        If matchResults.Success Then
            ' get the index of the ">" and insert the MG.
            ' add the orginal email.
            Return pOldEmail.Insert(matchResults.Index + matchResults.Length, pEmail)
        Else
            ' have no BODY tag. no top posting.
            Return Nothing
        End If
    End Function

    Public Function createXmlFromDataset(ByVal ds As DataSet) As XmlDocument
        Dim xmldoc As XmlDocument = New XmlDocument()
        xmldoc.AppendChild(xmldoc.CreateXmlDeclaration("1.0", "utf-8", "yes"))
        ' Points at the same morninggoals.xsl that transformXSL loads; the transform itself
        ' does not use this instruction.
        Dim styleSheetInstruction As XmlProcessingInstruction = xmldoc.CreateProcessingInstruction("xml-stylesheet", "type=""text/xsl"" href=""morninggoals.xsl""")
        xmldoc.AppendChild(styleSheetInstruction)

        xmldoc.AppendChild(xmldoc.CreateElement("MorningGoals"))

        ' Adding a "Morning Goals Blurb" Present tag -- used to stop <Blurb></Blurb> being added in the body of the morning
        ' goals.
        Dim infoBlurbHeader As XmlElement = xmldoc.CreateElement("InfoBlurb")
        If Configuration.ShowInfoBlurb Then
            infoBlurbHeader.SetAttribute("ShowInfoBlurb", "True")
        Else
            infoBlurbHeader.SetAttribute("ShowInfoBlurb", "False")
        End If
        xmldoc.DocumentElement.AppendChild(infoBlurbHeader)

        ' Add values which will trace back to the main folders
        For Each summaryRowItem As DataRow In ds.Tables("MorningGoalsSummary").Rows
            Dim folderHeader As XmlElement = xmldoc.CreateElement("Folder")
            Dim summaryHeader As XmlElement = xmldoc.CreateElement("Summary")
            For i As Integer = 0 To ds.Tables("MorningGoalsSummary").Columns.Count - 1
                getFirstSummary(ds, folderHeader, summaryHeader, i, summaryRowItem, xmldoc)
                ' this i is the column index
                If i = 0 Then
                    For Each currDataTable As DataTable In ds.Tables
                        Dim currDataTableName As String = currDataTable.TableName.ToString()
                        ' A table belongs to the folder when its name is the folder name or ends with "/" and
                        ' the folder name, not when it merely ends alike ("Old Website" is not "Website").
                        If currDataTable.TableName = CStr(summaryRowItem("FolderName")) OrElse currDataTable.TableName.EndsWith("/" & CStr(summaryRowItem("FolderName"))) Then
                            parseTableIntoXml(ds, currDataTable, xmldoc, folderHeader)
                        End If
                    Next
                End If
                ' all the items which the subfolder of standard folders
                ' add the incident folder header to the subfolder
                folderHeader.AppendChild(summaryHeader)

                ' AppendChild on a node already in the document moves it, so repeating these
                ' appends for every column still leaves one Folder with one Summary for each
                ' summary row.
                xmldoc.DocumentElement.AppendChild(folderHeader)
            Next
        Next

        Try
            Dim selectedItemHeader As XmlElement = xmldoc.CreateElement("SelectedItems")
            ' If there is no "zsSelectedItems" table, the lookup yields Nothing, the parse
            ' fails and the catch below drops the SelectedItems element.
            Dim selectedItemTable As DataTable = ds.Tables("zsSelectedItems")
            parseTableIntoXml(ds, selectedItemTable, xmldoc, selectedItemHeader)

            '"Selected" Incidents table
            xmldoc.DocumentElement.AppendChild(selectedItemHeader)
        Catch ex As System.Exception ' catches anything
        End Try

        Return xmldoc
    End Function

    ''' <summary>
    ''' Writes one Item element per row, with each column as an attribute.
    ''' </summary>
    Private Function parseTableIntoXml(ByVal originalDataset As DataSet, ByVal table As DataTable, ByVal xmldoc As XmlDocument, ByVal itemHeader As XmlElement) As Integer
        For rowIndex As Integer = 0 To table.Rows.Count - 1
            Dim itemElement As XmlElement = xmldoc.CreateElement("Item")

            For columnIndex As Integer = 0 To originalDataset.Tables(table.TableName).Columns.Count - 1
                ' Outlook uses 1/1/4501 as its "no date" value, so it is written as empty. Both
                ' sides are formatted in the current culture.
                If originalDataset.Tables(table.TableName).Columns(columnIndex).ColumnName = "DateRequired" And table.Rows(rowIndex)(columnIndex).ToString() = OutlookDateNone.ToString() Then
                    itemElement.SetAttribute(originalDataset.Tables(table.TableName).Columns(columnIndex).ColumnName, "")
                Else
                    itemElement.SetAttribute(originalDataset.Tables(table.TableName).Columns(columnIndex).ColumnName, CStr(table.Rows(rowIndex)(columnIndex)))
                End If
            Next
            itemHeader.AppendChild(itemElement)
        Next
    End Function

    Public Function getFirstSummary(ByVal originalDataset As DataSet, ByVal header As XmlElement, ByVal summaryHeader As XmlElement, ByVal columnIndex As Integer, ByVal currentRow As DataRow, ByVal xmldoc As XmlDocument) As XmlElement
        header.SetAttribute("name", CStr(currentRow(0)))

        If (currentRow(0).ToString() <> "Inbox") And (currentRow(0) <> "zxSelectedItems") Then
            'Add a url
            Dim urlArray() As String = Split(CStr(currentRow(0)), "All Public Folders/", -1, CompareMethod.Binary)

            ' Names starting with "Inbox" get an empty url. The bare "Inbox" row gets no url
            ' attribute at all.
            If Not urlArray(0).StartsWith("Inbox") Then
                Dim url As String = "http://mail.vendor.example/public/" & urlArray(urlArray.Length - 1)
                header.SetAttribute("url", url)
            Else
                header.SetAttribute("url", "")
            End If

        End If

        ' Each summary column becomes a child element named after the column, so column names
        ' must be valid XML names.
        Dim dataElement As XmlElement = xmldoc.CreateElement(originalDataset.Tables("MorningGoalsSummary").Columns(columnIndex).ColumnName)
        dataElement.InnerText = CStr(currentRow(columnIndex))
        summaryHeader.AppendChild(dataElement)

        Return dataElement
    End Function

    Public Function transformXSL(ByVal sourceXml As Object) As String
        Dim xslt As XslTransform = New XslTransform()
        ' When BaseDirectory ends with a backslash, FileInfo sees an empty file name and
        ' Directory is the base directory itself. For "C:\App\" the stylesheet is read from
        ' "C:\App\morninggoals.xsl".
        Dim objFileInfo As FileInfo = New FileInfo(AppDomain.CurrentDomain.BaseDirectory)
        xslt.Load(System.IO.Path.Combine(objFileInfo.Directory.FullName, "morninggoals.xsl"))

        Dim sw As StringWriter = New StringWriter(New StringBuilder())
        xslt.Transform(sourceXml, Nothing, sw)

        Return sw.ToString()
    End Function

    Public Function strikeThroughPreviousGoals() As Object
    End Function
End Class
