Imports System.IO
Imports CYVETO.Registration2003
Imports Outlook = Microsoft.Office.Interop.Outlook


Module basGlobals
	
	Public Enum OptionsAttributes
		InfoBlurb
		UseExchange
		PlaySound
		SendReply
		EnableLogging
		DisplayDatabaseError
		LoggingFileName
        SpacesInFolderName
        ViewXML
        ServerName
    End Enum
	
	'registration details
    Public gbolRegistered As Boolean
    Public intNoOfTrialUses As Integer = 60
    Public enmTypeOfUses As enumRegisterType
	Public strDescription As String = ""
    Public strDocoLink As String = "http://www.vendor.example/emails/"
    Public strCYVETOProductsLink As String = "http://www.vendor.example/emails/"

    Public strProductName As String
    Public strProductVersion As String
    Public gOutlookApp As Outlook.Application
    Public dsLookup As System.Data.DataSet
    Public TimeStart As Date
    Public TimeEnd As Date
	
	'app msg constants
    Public Const MSG_INVALID As String = "Validation"
	
	'Win message constants
    Public Const ErrorOutlookExplorerClosed As String = "The Explorer has been closed and cannot be used for further operations. Review your code and restart Outlook."

#Region " Constants "
	
    Public Const CDO_MAIL_PROXY_ADDRESSES As Integer = &H800F101E
    Public Const CdoPR_MHS_COMMON_NAME As Integer = &H3A0F001E

    Public Const INC_PRO_COMMANDBAR_NAME As String = "CYVETO eXtreme Emails!"
    Public Const INC_ON_ACTION As String = "!<GalreZa>"

    Public Const OutlookDateNone As Date = #1/1/4501#

#End Region
	
    Public visualStylesEnabled As Boolean = False

#Region " General procedures "


    Public gcolOpenForms As New Hashtable

    Public gbolNoCDO As Boolean = False

    Public Function FindFormByItem(ByRef pobjMailItem As Object) As frmIncident
        For Each objfrmIncident As frmIncident In gcolOpenForms.Values
            ' Forms are matched by the message's EntryID. If no open form matches, the function
            ' returns Nothing, so callers must check for it.
            If objfrmIncident.MailItem.EntryID = pobjMailItem.EntryID Then
                FindFormByItem = objfrmIncident
                Exit For
            End If
        Next
    End Function

    Public Sub RemoveFormFromCollection(ByRef pobjfrmIncident As Object)
        ' The key is the form's window handle as a decimal string, so forms must be added under
        ' that same key. Removing a key that isn't present does nothing.
        gcolOpenForms.Remove(pobjfrmIncident.Handle.ToInt32.ToString)
    End Sub

	Public Function MAPIPropExists(ByRef pobjFields As Object, ByVal pstrPropKey As Object) As Boolean
        Dim objField As Object
        Try
            'Assume True to start
            MAPIPropExists = True
            'When we try to access a non-existing property we get an error
            objField = pobjFields(pstrPropKey)
        Catch ex As System.Runtime.InteropServices.COMException
            ' Only this COM error code counts as "missing"; any other COM failure is rethrown, so
            ' callers still see real errors rather than a False.
            If ex.ErrorCode = -2147221233 Then
                'This error means that the property does not actually exist
                MAPIPropExists = False
            Else
                'Something else has gone wrong, so throw the original error
                Throw ex
            End If
        End Try
	End Function
	
	'' Determines if a view exists
	'' @param pobjMAPIFolder MAPIFolder The folder to check
	'' @param pstrViewName string Then name of the view to find
	Private Function ViewExists(ByRef pobjMAPIFolder As Outlook.MAPIFolder, ByRef pstrViewName As String) As Boolean
        Try
            Dim objView As Outlook.View
            ' A view name that isn't found raises a COM error, which is reported as False.
            objView = pobjMAPIFolder.Views.Item(pstrViewName)
            ViewExists = Not (objView Is Nothing)
        Catch ex As System.Runtime.InteropServices.COMException
            ViewExists = False
        End Try
	End Function
	
	Public Sub RunWiseUpdate()
        Try
            Dim CurrentApplicationPath As String = System.AppDomain.CurrentDomain.BaseDirectory
            ' The updater is looked up next to the add-in's base directory, not the current
            ' working directory.
            System.Diagnostics.Process.Start(Path.Combine(CurrentApplicationPath, "WiseUpdt.exe"))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Wise Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
	End Sub

    ' Releases a COM object; Nothing and managed objects are left to the garbage collector.
    Public Sub ReleaseComObject(ByVal pObject As Object)
        If pObject IsNot Nothing AndAlso Runtime.InteropServices.Marshal.IsComObject(pObject) Then Runtime.InteropServices.Marshal.ReleaseComObject(pObject)
    End Sub

#End Region

#Region " Conversion functions "
	
	' will return the boolean false if value is not convertible or null
	Public Function CastBoolean(ByVal value As Object) As Boolean
        Try
            CastBoolean = CBool(value)
        Catch ex As InvalidCastException
            CastBoolean = False
        End Try
	End Function

#End Region

    Public Function strVersion() As String
        Return Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString(2)
    End Function
End Module
