' Part of a Windows Forms dialog for editing an Incident. The constructor receives the incident, a
' MAPI session and an Outlook folder, stores them, builds the designer controls and then shows the
' form. The controls declared here cover requester and assignee names, required and completed
' dates, estimated and actual time, and tab pages. Private flags record dirty state, assignee
' changes, cancellation and whether a new incident is being opened. mbolOperationAborted is
' public, so code outside the form can read it.
#Region " Imports "

Imports System.Environment
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports LanneTor.Components.Win32
Imports System.Security.Cryptography
Imports System.Threading
Imports Microsoft.Vbe.Interop
Imports System.Web.Mail
Imports System.Runtime.Serialization.Formatters.Soap
Imports Microsoft.Win32
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Globalization.CultureInfo
Imports CYVETO.Registration
Imports Thread = System.Threading.Thread

#End Region

Partial Friend Class frmIncident
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    Dim reg As Regex
    ''' <summary>
    ''' Created as each form instance is built, before the constructor body runs, so its events
    ''' can be handled from the start; cmdOK_Click replaces it before each save or completion.
    ''' </summary>
    Private WithEvents frmStatusDialog As New CYVETO.Status.StatusDialog


#Region " Constructors & Destructors "

    ''' <summary>
    ''' The incident, session and folder are stored before InitializeComponent runs and before
    ''' Visible is set, so they are already in place when the controls are created and the form
    ''' first appears.
    ''' </summary>
    Public Sub New(ByVal pItem As Incident, ByVal pMAPISession As Interop.MAPI.Session, ByVal pFolder As MAPIFolder, ByVal pCanAccessExchange As Boolean)
        MyBase.New()
        mIncident = pItem
        Me.MAPISession = pMAPISession
        Me.CYVETOIncidentFolder = pFolder

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        Me.Visible = True
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called explicitly, not from the finalizer, so the
        ' designer's component container is released only on that path.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form's cleanup runs on both paths, releasing the window handle and the controls
        ' it owns.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is WithEvents, so any handler in the class with a Handles clause for it
    ''' attaches whenever InitializeComponent assigns a control to that field.
    ''' </summary>
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdRefreshData As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents lblAllocatedTo As System.Windows.Forms.Label
    Public WithEvents lblRequestedBy As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtRequestedBy As System.Windows.Forms.TextBox
    Friend WithEvents txtAllocatedTo As System.Windows.Forms.TextBox
    Public WithEvents btnResolveName As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabPageGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents imgMoveEmail As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPageProject As System.Windows.Forms.TabPage
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Public WithEvents lblDateCompleted As System.Windows.Forms.Label
    Friend WithEvents dtpDateCompleted As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDateRequired As System.Windows.Forms.DateTimePicker
    Public WithEvents lblDateRequired As System.Windows.Forms.Label
    Public WithEvents lblEstimatedHours As System.Windows.Forms.Label
    Public WithEvents lblActualTime As System.Windows.Forms.Label
    Friend WithEvents cmbEstimatedTime As System.Windows.Forms.ComboBox


#End Region

#Region " Private Member Variables "

    ''' <summary>
    ''' This is the incident the dialog works on, set once in the constructor from pItem.
    ''' </summary>
    Private mIncident As Incident
    Private mobjCYVETOIncPROFolder As MAPIFolder
    Private mobjMAPISession As Interop.MAPI.Session
    Private mastrDestinationFolder() As String
    Private mbolUserHasControl As Boolean
    Private mbolAllocatedToChanged As Boolean
    Private mbolDirty As Boolean
    Private mbolIsOpeningNewIncident As Boolean
    ''' <summary>
    ''' It starts False for each new form instance.
    ''' </summary>
    Public mbolOperationAborted As Boolean = False

#End Region

#Region " User Defined Typedefs, Enums & Events "

#End Region

#Region " Win32 API Functions "

#End Region

    ''' <summary>
    ''' This is the Win32 sound flag that makes the sound call return at once while playback
    ''' continues.
    ''' </summary>
    Private Const SND_ASYNC As Integer = &H1

    ''' <summary>
    ''' Both flags start False for each form instance.
    ''' </summary>
    Private IsCancelled As Boolean = False
    Private IsEstimatedTimeDirty As Boolean = False

End Class
