''' <summary>
''' Wraps one Outlook item as an incident. Its fields live in a hashtable of IncidentProperty
''' entries keyed by field name and are persisted as user properties on the item. Assigning
''' OutlookItem, which the constructor does, captures the item's IDs and rebuilds the table with
''' defaults. It then calls ProcessMailProperties, which fills fields from the item's sender,
''' recipients and dates only when the item has no Tagged user property, and then overlays any
''' stored user properties. The public properties only read and write the table, so edits stay in
''' memory until SaveUserProperties writes every entry back and saves the item. MoveMailItem fetches
''' the item and folder again from the session by ID before moving.
''' </summary>
Public Class Incident

#Region " Property Accessor declarations "

    ''' <summary>
    ''' Captured only when OutlookItem is assigned, from the item's EntryID. Refresh and
    ''' MoveMailItem do not update it.
    ''' </summary>
    Public ReadOnly Property EntryID() As String
        Get
            Return mEntryID
        End Get
    End Property
    Public ReadOnly Property StoreID() As String
        Get
            Return mStoreID
        End Get
    End Property
    ''' <summary>
    ''' Each accessor indexes the table by a fixed key. The key must match a name added in
    ''' InitialisePropertiesCollection, or the Hashtable lookup yields Nothing and reading
    ''' PropertyValue fails.
    ''' </summary>
    Public Property DateRequested() As String
        Get
            Return mIncidentProperties("DateRequested").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("DateRequested").PropertyValue = Value
        End Set
    End Property
    Public Property DateRequired() As String
        Get
            Return mIncidentProperties("DateRequired").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("DateRequired").PropertyValue = Value
        End Set
    End Property
    Public Property DateCompleted() As String
        Get
            Return mIncidentProperties("DateCompleted").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("DateCompleted").PropertyValue = Value
        End Set
    End Property
    Public Property RequestedBy() As String
        Get
            Dim objIncidentProperty As IncidentProperty
            objIncidentProperty = mIncidentProperties("RequestedBy")

            ' When the stored name is empty, the sender name is copied into the entry itself. The
            ' fallback therefore sticks and is written out by the next SaveUserProperties.
            If (objIncidentProperty Is Nothing) OrElse (objIncidentProperty.PropertyValue = "") Then
                objIncidentProperty.PropertyValue = mMailItem.SenderName
            End If

            Return objIncidentProperty.PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("RequestedBy").PropertyValue = Value
        End Set
    End Property
    Public Property AllocatedTo() As String
        Get
            Return mIncidentProperties("AllocatedTo").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("AllocatedTo").PropertyValue = Value
        End Set
    End Property
    Public Property Priority() As String
        Get
            Return mIncidentProperties("Priority").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("Priority").PropertyValue = Value
        End Set
    End Property
    Public Property PNo() As String
        Get
            Return mIncidentProperties("PNo").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("PNo").PropertyValue = Value
        End Set
    End Property
    Public Property IncidentID() As String
        Get
            Return mIncidentProperties("IncidentID").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("IncidentID").PropertyValue = Value
        End Set
    End Property
    Public Property Status() As String
        Get
            Return mIncidentProperties("Status").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("Status").PropertyValue = Value
        End Set
    End Property
    Public Property Billable() As String
        Get
            Return mIncidentProperties("Billable").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("Billable").PropertyValue = Value
        End Set
    End Property
    Public Property ActualHours() As String
        Get
            Return mIncidentProperties("ActualHours").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("ActualHours").PropertyValue = Value
        End Set
    End Property
    Public Property EstimatedHours() As String
        Get
            Return mIncidentProperties("EstimatedHours").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("EstimatedHours").PropertyValue = Value
        End Set
    End Property
    Public Property EstimatedCost() As String
        Get
            Return mIncidentProperties("EstimatedCost").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("EstimatedCost").PropertyValue = Value
        End Set
    End Property
    Public Property DateUpdated() As String
        Get
            Return mIncidentProperties("DateUpdated").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("DateUpdated").PropertyValue = Value
        End Set
    End Property
    Public Property EmpUpdated() As String
        Get
            Return mIncidentProperties("EmpUpdated").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("EmpUpdated").PropertyValue = Value
        End Set
    End Property
    Public Property Notes() As String
        Get
            Return mIncidentProperties("Notes").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("Notes").PropertyValue = Value
        End Set
    End Property
    Public Property SendReply() As Boolean
        Get
            Try
                ' A stored value that cannot convert to Boolean throws here and is reported as
                ' False. SaveUserProperties stores Booleans as text such as "True", which converts
                ' back.
                Return mIncidentProperties("SendReply").PropertyValue
            Catch e As Exception
                Return False
            End Try
        End Get
        Set(ByVal Value As Boolean)
            mIncidentProperties("SendReply").PropertyValue = Value
        End Set
    End Property
    Public Property Tagged() As Boolean
        Get
            ' Unlike SendReply and AdditionalItem, a value that does not convert to Boolean throws
            ' to the caller.
            Return mIncidentProperties("Tagged").PropertyValue
        End Get
        Set(ByVal Value As Boolean)
            mIncidentProperties("Tagged").PropertyValue = Value
        End Set
    End Property
    Public Property DestinationFolder() As String
        Get
            Return mIncidentProperties("DestinationFolder").PropertyValue
        End Get
        Set(ByVal Value As String)
            mIncidentProperties("DestinationFolder").PropertyValue = Value
        End Set
    End Property
    Public Property AdditionalItem() As Boolean
        Get
            Try
                Return mIncidentProperties("AdditionalItem").PropertyValue
            Catch e As Exception
                Return False
            End Try
        End Get
        Set(ByVal Value As Boolean)
            mIncidentProperties("AdditionalItem").PropertyValue = Value
        End Set
    End Property
    Private Property IncidentProps() As Hashtable
        Get
            Return mIncidentProperties
        End Get
        Set(ByVal Value As Hashtable)
            mIncidentProperties = Value
        End Set
    End Property
    Public Property OutlookItem() As OutlookItem
        Get
            Return mMailItem
        End Get
        Set(ByVal Value As OutlookItem)
            ' Assigning an item discards every in-memory value. The table is rebuilt from defaults
            ' and then refilled from the new item.
            mMailItem = Value
            mEntryID = mMailItem.EntryID
            mStoreID = mMailItem.Parent.StoreID
            ' The table must exist before ProcessMailProperties runs, because both extraction and
            ' loading write into it.
            InitialisePropertiesCollection()
            ProcessMailProperties()
        End Set
    End Property
    Public ReadOnly Property IsFormOpen() As Boolean
        Get
            Dim myForm As Object

            ' Open forms are read late-bound. Each one is matched by the EntryID of its MailItem
            ' against this incident's captured EntryID.
            For Each myForm In gcolOpenForms.Values
                If myForm.MailItem.EntryID = EntryID Then
                    Return True
                End If
            Next myForm
            Return False
        End Get
    End Property

#End Region

    ''' <summary>
    ''' The wrapped item. Every read and write of user properties, and the final Save, goes through
    ''' it.
    ''' </summary>
    Private mMailItem As OutlookItem
    ''' <summary>
    ''' Keyed by field name and created by InitialisePropertiesCollection, so it is Nothing until
    ''' OutlookItem has been assigned.
    ''' </summary>
    Private mIncidentProperties As System.Collections.Hashtable
    Private mEntryID As String
    Private mStoreID As String
    Private mCurrentFolderPath As String
    Private mIncidentID As String
    Private Shared mRandom As New Random()

    Public Sub New(ByVal pItem As OutlookItem)
        ' The setter must run first because it creates the table. It already loads user properties
        ' through ProcessMailProperties, so the call after it reads the same values again.
        Me.OutlookItem = pItem
        LoadUserProperties()
    End Sub

#Region " Incident Property Management "

    ''' <summary>
    ''' SendReply starts True, Tagged and AdditionalItem start False, IncidentID and most dates
    ''' start as Nothing, and the rest start as empty strings. The VariantType given here decides
    ''' the Outlook field type that SaveUserProperties uses.
    ''' </summary>
    Private Sub InitialisePropertiesCollection()
        'Add properties to collection
        mIncidentProperties = New System.Collections.Hashtable
        AddPropertyToCollection("IncidentID", VariantType.Long, Nothing)
        AddPropertyToCollection("EntryID", VariantType.String, "")
        AddPropertyToCollection("StoreID", VariantType.String, "")
        AddPropertyToCollection("DateRequested", VariantType.Date, "")
        AddPropertyToCollection("DateRequired", VariantType.Date, Nothing)
        AddPropertyToCollection("DateCompleted", VariantType.Date, Nothing)
        AddPropertyToCollection("RequestedBy", VariantType.String, "")
        AddPropertyToCollection("AllocatedTo", VariantType.String, "")
        AddPropertyToCollection("Priority", VariantType.String, "")
        ' Short is the only type saved as an Outlook number, so PNo must hold numeric text or be
        ' empty when saved.
        AddPropertyToCollection("PNo", VariantType.Short, "")
        AddPropertyToCollection("Status", VariantType.String, "")
        AddPropertyToCollection("ActualHours", VariantType.String, "")
        AddPropertyToCollection("EstimatedHours", VariantType.String, "")
        AddPropertyToCollection("Billable", VariantType.String, "")
        AddPropertyToCollection("EstimatedCost", VariantType.String, "")
        AddPropertyToCollection("DateUpdated", VariantType.Date, Nothing)
        AddPropertyToCollection("EmpUpdated", VariantType.String, "")
        AddPropertyToCollection("Notes", VariantType.String, "")
        AddPropertyToCollection("SendReply", VariantType.Boolean, True)
        AddPropertyToCollection("Tagged", VariantType.Boolean, False)
        AddPropertyToCollection("DestinationFolder", VariantType.String, "")
        AddPropertyToCollection("AdditionalItem", VariantType.Boolean, False)
    End Sub

    ''' <summary>
    ''' Hashtable.Add throws on a duplicate key, so each name can be added only once per rebuild.
    ''' </summary>
    Private Sub AddPropertyToCollection(ByVal pstrPropertyName As String, ByVal pintPropertyType As VariantType, ByVal pvarPropertyValue As Object)
        Dim objIncidentProperty As IncidentProperty

        objIncidentProperty = New IncidentProperty
        With objIncidentProperty
            .PropertyName = pstrPropertyName
            .PropertyType = pintPropertyType
            .PropertyValue = pvarPropertyValue
        End With

        mIncidentProperties.Add(pstrPropertyName, objIncidentProperty)
    End Sub

    ''' <summary>
    ''' Both branches run the same two steps. Extraction happens only for untagged items, and the
    ''' user properties loaded afterwards take precedence over extracted values.
    ''' </summary>
    Public Sub ProcessMailProperties(Optional ByRef pobjMAPISession As Interop.MAPI.Session = Nothing)
        'check to see if UserProperties exist for mail item
        'if not, extract properties from mail item

        If pobjMAPISession Is Nothing Then
            ' An item becomes tagged once SaveUserProperties has written the Tagged field, so from
            ' then on only stored values are used.
            If Not MailItemTagged() Then
                ExtractProperties()
            End If
        Else
            If Not MailItemTagged() Then ExtractProperties(pobjMAPISession)
        End If

        ' Runs for tagged and untagged items alike. Only fields that exist as user properties
        ' overwrite the table.
        LoadUserProperties()

    End Sub

    ''' <summary>
    ''' Builds the ID one character at a time, drawing codes 49 to 90 and keeping only the digits 1
    ''' to 9 and capital letters. The seven codes between those ranges are discarded and redrawn.
    ''' For pLength 6 the result is six characters with a hyphen at index 3, such as "4K7-QZ2".
    ''' Because the loop body runs at least once, a pLength of 0 or less returns Nothing or a single
    ''' character.
    ''' </summary>
    Public Shared Function GetIncidentID(ByVal pLength As Integer) As String
        Dim newLetter As Integer
        Dim numChar As Integer

        ' One Random serves every call, so IDs made in quick succession differ.

        Do
            newLetter = mRandom.Next(49, 91)
            Select Case newLetter
                Case 49 To 57, 65 To 90 '1-9, A-Z
                    GetIncidentID += Chr(newLetter)
                    numChar = numChar + 1
            End Select
        Loop Until numChar >= pLength

        If pLength > 1 Then
            ' pLength / 2 is a Double converted to the Integer index with banker's rounding. For
            ' pLength 5, 2.5 rounds to 2, so the hyphen follows two characters. For pLength 7, 3.5
            ' rounds to 4.
            GetIncidentID = GetIncidentID.Insert(pLength / 2, "-")
        End If
    End Function

    ''' <summary>
    ''' Rereads stored user properties over the current table without extracting again. Unsaved
    ''' edits to fields that already exist on the item are overwritten.
    ''' </summary>
    Public Sub Refresh()
        LoadUserProperties()
    End Sub

    ''' <summary>
    ''' Fields with no matching user property keep whatever the table already holds, whether
    ''' defaults or extracted values.
    ''' </summary>
    Private Sub LoadUserProperties()
        Dim objIncidentProperty As IncidentProperty
        Dim strPropertyName As String
        Dim objMailItem As OutlookItem

        For Each objIncidentProperty In mIncidentProperties.Values
            With objIncidentProperty
                strPropertyName = .PropertyName
                objMailItem = mMailItem
                If UserPropertyExists(objMailItem.UserProperties, strPropertyName) Then
                    ' Only Outlook date fields go through the conversion. Other values are copied
                    ' as Outlook returns them, so Booleans stored as text arrive as strings.
                    If objMailItem.UserProperties(strPropertyName).Type = Microsoft.Office.Interop.Outlook.OlUserPropertyType.olDateTime Then
                        'Convert the outlook date type to a blank string
                        .PropertyValue = ConvertOutlookNoneToBlankString(objMailItem.UserProperties(strPropertyName).Value)
                    Else
                        .PropertyValue = objMailItem.UserProperties(strPropertyName).Value
                    End If
                End If
            End With
        Next
    End Sub

    Private Function ConvertOutlookNoneToBlankString(ByVal pValue As Object) As Object

        ' OutlookDateNone is what SaveUserProperties writes in place of an empty date, so a date
        ' field saved blank comes back as an empty string here.
        If pValue = OutlookDateNone Then
            Return String.Empty
        End If

        Return pValue
    End Function

    ''' <summary>
    ''' Writes every table entry and then saves the item once. Returns True only when every field
    ''' got a user property. A field whose property could not be created sets the result to False,
    ''' but the remaining fields and the save still go ahead. Handled exceptions leave the function
    ''' without a Return, so it yields False.
    ''' </summary>
    Public Function SaveUserProperties() As Boolean
        Dim objIncidentProperty As IncidentProperty
        Dim objUserProperty As Microsoft.Office.Interop.Outlook.UserProperty
        Dim intPropertyType As Microsoft.Office.Interop.Outlook.OlUserPropertyType
        Dim blnSuccess As Boolean = True

        Try

            For Each objIncidentProperty In mIncidentProperties.Values
                With objIncidentProperty
                    ' IncidentID, declared Long, falls to Case Else and is stored as text, as are
                    ' the Boolean fields.
                    Select Case .PropertyType
                        Case VariantType.Short
                            intPropertyType = Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber
                        Case VariantType.Boolean
                            intPropertyType = Microsoft.Office.Interop.Outlook.OlUserPropertyType.olText
                        Case VariantType.Date
                            intPropertyType = Microsoft.Office.Interop.Outlook.OlUserPropertyType.olDateTime
                        Case Else
                            intPropertyType = Microsoft.Office.Interop.Outlook.OlUserPropertyType.olText
                    End Select

                    objUserProperty = mMailItem.UserProperties(.PropertyName)

                    ' An existing field of a different Outlook type is replaced rather than
                    ' written to, since a field's type is fixed once created.
                    If objUserProperty Is Nothing OrElse objUserProperty.Type <> intPropertyType Then
                        objUserProperty = AddPropertyToItem(.PropertyName, intPropertyType)
                    End If

                    If Not objUserProperty Is Nothing Then
                        If objUserProperty.Type = Microsoft.Office.Interop.Outlook.OlUserPropertyType.olText Then
                            ' Appending "" turns Nothing into an empty string and a Boolean into
                            ' "True" or "False".
                            objUserProperty.Value = .PropertyValue & ""
                        ElseIf objUserProperty.Type = Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber Then
                            ' An empty value is stored as 0; a value loaded from the item is already
                            ' a number. Text that is not numeric makes CDbl throw
                            ' InvalidCastException, which the COMException handler below does not
                            ' catch, so it reaches the caller.
                            If CStr(.PropertyValue) = "" Then
                                objUserProperty.Value = 0
                            Else
                                objUserProperty.Value = CDbl(.PropertyValue)
                            End If
                        ElseIf objUserProperty.Type = Microsoft.Office.Interop.Outlook.OlUserPropertyType.olDateTime Then
                            If TypeOf .PropertyValue Is String Then
                                'Convert the blank string back into the appropriate Outlook Value
                                If .PropertyValue = String.Empty Then
                                    ' ConvertOutlookNoneToBlankString turns OutlookDateNone back
                                    ' into an empty string on load, so a blank date survives a
                                    ' save and reload.
                                    objUserProperty.Value = OutlookDateNone
                                Else
                                    objUserProperty.Value = .PropertyValue
                                End If
                            Else
                                ' Non-string values, such as the Date taken from SentOn, are
                                ' assigned as they are.
                                objUserProperty.Value = .PropertyValue
                            End If
                        End If
                    Else
                        blnSuccess = False
                    End If
                End With
            Next objIncidentProperty

            mMailItem.Save()
            Return blnSuccess

        Catch oCOMEx As System.Runtime.InteropServices.COMException
            ' Every handled code ends the function with False. The first code is absorbed without
            ' any message.
            Select Case oCOMEx.ErrorCode
                Case -2147024891
                Case -2147217895
                    MsgBox("Could not find mail with subject: " & mMailItem.Subject, MsgBoxStyle.Exclamation, "ERROR")
                Case -2147221238
                    MessageBox.Show("Could not perform operation, Mail Item has been deleted", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
                    ' The two cases are matched by exact message text. Any other COM error is
                    ' rethrown to the caller.
                    If oCOMEx.Message = "The operation cannot be performed because the message has been changed." OrElse oCOMEx.Message = "You don't have appropriate permission to perform this operation." Then
                        MessageBox.Show(oCOMEx.Message, strProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        Throw oCOMEx
                    End If
            End Select
        Catch oUnauthorizedAccessException As System.UnauthorizedAccessException
            ' The user may choose to open a help page. Either way, the function returns False.
            Dim response As DialogResult = MessageBox.Show("You don't have appropriate permission to save this incident. You may have to change permissions on the folder." & Environment.NewLine & "Would you like to see the Knowledgebase Article?", strProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)

            If response = DialogResult.OK Then
                Process.Start("http://kb.vendor.example/KB.asp?KBID=Q540883")
            End If

        End Try
    End Function

    ''' <summary>
    ''' Deleting before adding lets SaveUserProperties change a field's type. When Add fails with
    ''' the "different data type" message, the error is absorbed and the function returns Nothing,
    ''' which SaveUserProperties counts as a failure.
    ''' </summary>
    Private Function AddPropertyToItem(ByVal pPropertyName As String, ByVal pPropertyType As Microsoft.Office.Interop.Outlook.OlUserPropertyType) As Object
        Try
            'Add or replace userproperty with new value
            If Not mMailItem.UserProperties(pPropertyName) Is Nothing Then
                mMailItem.UserProperties(pPropertyName).Delete()
            End If

            Return mMailItem.UserProperties.Add(pPropertyName, pPropertyType)

        Catch oCOMEx As System.Runtime.InteropServices.COMException
            If oCOMEx.Message = "A custom field with this name but a different data type already exists. Enter a different name." Then
            Else
                Throw oCOMEx
            End If
        End Try
    End Function

    Public Function GetSenderName() As String
        Return mMailItem.SenderName
    End Function

    ''' <summary>
    ''' Only the field's presence is checked, not its value. SaveUserProperties writes Tagged along
    ''' with every other field, so any saved incident counts as tagged.
    ''' </summary>
    Private Function MailItemTagged() As Boolean
        Dim objUserProperty As Microsoft.Office.Interop.Outlook.UserProperty

        ' Load user properties
        objUserProperty = mMailItem.UserProperties.Find("Tagged")

        If Not objUserProperty Is Nothing Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Any exception from the indexer, not only a missing name, is reported as False.
    ''' </summary>
    Private Function UserPropertyExists(ByVal pUserProperties As Microsoft.Office.Interop.Outlook.UserProperties, ByVal pstrFieldName As String) As Boolean
        Dim objUserProperty As Object

        Try
            objUserProperty = pUserProperties(pstrFieldName)

            If Not objUserProperty Is Nothing Then
                Return True
            End If

            Return False
        Catch e As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Derives starting values from the item itself. AllocatedTo comes from the recipients (mail
    ''' items only), RequestedBy from the sender, plus the item's IDs and a request date. A fixed
    ''' suffix text is stripped from both names before storing.
    ''' </summary>
    Private Sub ExtractProperties(Optional ByRef pobjMAPISession As Interop.MAPI.Session = Nothing)
        With mIncidentProperties
            'Allocated To
            If TypeOf OutlookItem Is MailItem Then
                .Item("AllocatedTo").PropertyValue = Replace(CType(OutlookItem, MailItem).To, " www.vendor.example", "")
            End If

            .Item("RequestedBy").PropertyValue = Replace(GetSenderName(), " www.vendor.example", "")

            ' These two entries are written here only. On tagged items they come from stored user
            ' properties instead.
            .Item("EntryID").PropertyValue = OutlookItem.EntryID.ToString()
            .Item("StoreID").PropertyValue = OutlookItem.Parent.StoreID.ToString

            If TypeOf OutlookItem Is MailItem Then
                If CType(OutlookItem, MailItem).Sent Then
                    ' A sent mail takes its send time. An unsent one takes today's date with no
                    ' time part.
                    .Item("DateRequested").PropertyValue = CType(OutlookItem, MailItem).SentOn
                Else
                    .Item("DateRequested").PropertyValue = Today
                End If

            ElseIf TypeOf OutlookItem Is PostItem Then
                ' When SentOn is Outlook's "no date", DateRequested keeps its empty default.
                If CType(OutlookItem, PostItem).SentOn <> OutlookDateNone Then
                    .Item("DateRequested").PropertyValue = CType(OutlookItem, PostItem).SentOn
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works from objects fetched again by ID from the application's session rather than the held
    ''' item and folder. The moved item is a new wrapper, so this incident's captured EntryID and
    ''' StoreID are not updated here.
    ''' </summary>
    Public Sub MoveMailItem(ByRef pobjMAPISession As Interop.MAPI.Session, ByVal pobjFolder As Microsoft.Office.Interop.Outlook.MAPIFolder)
        Dim objDestination As Microsoft.Office.Interop.Outlook.MAPIFolder
        Dim objMailItem As Object
        Dim objItemToMove As OutlookItem

        ' Any failure while fetching or moving is caught below and shown as a message, so nothing
        ' is thrown to the caller.
        Try
            'Exchange issues means that we have to re-obtain the properties for the mailItem from the Outlook session.
            'If we just use the properties stored in the class, then the incorrect folders are passed and Little Exchange Bear falls over
            objDestination = gOutlookApp.Session.GetFolderFromID(pobjFolder.EntryID, pobjFolder.StoreID)
            objMailItem = gOutlookApp.Session.GetItemFromID(OutlookItem.EntryID, OutlookItem.Parent.StoreID)

            objItemToMove = Global.GalreZa.OutlookItem.Create(objMailItem)

            objItemToMove.Move(objDestination)
            Try
                ' The flag is set on the folder passed in, not on the destination fetched again
                ' from the session.
                pobjFolder.InAppFolderSyncObject = True
            Catch ex As Exception
                'Ignore Error because Outlook 200X does not support InAppFolderSyncObject
            End Try
        Catch ex As Exception
            MessageBox.Show("There was a problem moving the Incident to the destination folder.  Please check your connection to Exchange Server.", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

End Class
