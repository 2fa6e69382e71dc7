Imports System.IO
Imports System.Xml

''' <summary>
''' The add-in's settings. Each is kept as an appSettings entry in Settings.Config in the add-in's
''' base directory; a setting that the file lacks reads as the default that
''' basCYVETOUtils.resetSettings sets. Every write saves the file at once; a failed write raises
''' System.Configuration.ConfigurationErrorsException with the cause as InnerException.
''' </summary>
Module Configuration

    ''' <summary>
    ''' The path is rebuilt on each access from the AppDomain's base directory, so reads and writes
    ''' always target the same file beside the add-in.
    ''' </summary>
    Private ReadOnly Property SettingsFile() As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Settings.Config")
        End Get
    End Property

    Private Function DefaultValue(ByVal key As String) As String
        ' Any key not listed here, including every Boolean switch and the write-only keys, falls
        ' to "True". With no Settings.Config present, EnableLogging, SendReply, UseExchange,
        ' ShowInfoBlurb and both IncludeMorningGoals switches therefore all read as True.
        Select Case key
            Case "LoggingFileName"
                Return AppDomain.CurrentDomain.BaseDirectory + "GalreZaLog.xml"
            Case "SoundFile"
                Return AppDomain.CurrentDomain.BaseDirectory + "applause.wav"
            Case "ServerName"
                Return "mail.example"
            Case "PreviousMorningGoalsEntryID"
                Return ""
            Case Else
                Return "True"
        End Select
    End Function

    ''' <summary>
    ''' The file is parsed again on every call, with no cache, so each getter sees the latest save.
    ''' When the file is absent, an in-memory skeleton with an empty appSettings is used instead:
    ''' lookups then fall back to DefaultValue, and SetSetting's first save creates the file. A
    ''' malformed file makes Load throw XmlException.
    ''' </summary>
    Private Function LoadSettings() As XmlDocument
        Dim objDoc As New XmlDocument
        If File.Exists(SettingsFile) Then
            objDoc.Load(SettingsFile)
        Else
            objDoc.LoadXml("<configuration><appSettings /></configuration>")
        End If
        Return objDoc
    End Function

    Private Function GetSetting(ByVal key As String) As String
        ' SelectSingleNode returns the first matching add element in document order. If a key
        ' appears twice, that first entry is the one read here and the one SetSetting updates.
        Dim objEntry As XmlElement = CType(LoadSettings().SelectSingleNode("/configuration/appSettings/add[@key='" & key & "']"), XmlElement)
        ' Only an absent entry gives the default. An entry without a value attribute yields ""
        ' from GetAttribute, and CBool("") in the Boolean getters then throws
        ' InvalidCastException.
        If objEntry Is Nothing Then Return DefaultValue(key)
        Return objEntry.GetAttribute("value")
    End Function

    ''' <summary>
    ''' Each call reads, edits and saves the whole document, so writing two settings costs two full
    ''' load-and-save passes.
    ''' </summary>
    Private Sub SetSetting(ByVal key As String, ByVal value As String)
        Try
            ' A read-only file is refused as Windows refuses it, even where the user (root) could
            ' still write it.
            If File.Exists(SettingsFile) AndAlso (File.GetAttributes(SettingsFile) And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                ' Thrown before anything is loaded, so the catch below wraps it the same way a
                ' failed Save would be wrapped.
                Throw New UnauthorizedAccessException("Access to the path """ & SettingsFile & """ is denied.")
            End If
            ' The document is reloaded rather than kept from a previous call, so this write keeps
            ' every other key exactly as it is on disk now.
            Dim objDoc As XmlDocument = LoadSettings()
            Dim objEntry As XmlElement = CType(objDoc.SelectSingleNode("/configuration/appSettings/add[@key='" & key & "']"), XmlElement)
            ' A new key is appended as the last child of appSettings. Later reads find it because
            ' lookup is by key, not by position.
            If objEntry Is Nothing Then
                objEntry = objDoc.CreateElement("add")
                objEntry.SetAttribute("key", key)
                objDoc.SelectSingleNode("/configuration/appSettings").AppendChild(objEntry)
            End If
            objEntry.SetAttribute("value", value)
            objDoc.Save(SettingsFile)
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is XmlException
            Throw New System.Configuration.ConfigurationErrorsException("The setting " & key & " could not be saved to " & SettingsFile & ".", ex)
        End Try
    End Sub

    Public Property EnableLogging() As Boolean
        Get
            ' Boolean.ToString writes "True" or "False", which CBool parses back
            ' case-insensitively. CBool also accepts numeric strings typed into the file by hand,
            ' so "0" reads as False.
            Return CBool(GetSetting("EnableLogging"))
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("EnableLogging", Value.ToString)
        End Set
    End Property

    Public Property LoggingFileName() As String
        Get
            Return GetSetting("LoggingFileName")
        End Get
        Set(ByVal Value As String)
            SetSetting("LoggingFileName", Value)
        End Set
    End Property

    Public Property SendReply() As Boolean
        Get
            Return CBool(GetSetting("SendReply"))
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("SendReply", Value.ToString)
        End Set
    End Property

    Public Property UseExchange() As Boolean
        Get
            Return CBool(GetSetting("UseExchange"))
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("UseExchange", Value.ToString)
        End Set
    End Property

    Public Property ServerName() As String
        Get
            Return GetSetting("ServerName")
        End Get
        Set(ByVal Value As String)
            SetSetting("ServerName", Value)
        End Set
    End Property

    Public Property SoundFile() As String
        Get
            Return GetSetting("SoundFile")
        End Get
        Set(ByVal Value As String)
            SetSetting("SoundFile", Value)
        End Set
    End Property

    Public Property ShowInfoBlurb() As Boolean
        Get
            Return CBool(GetSetting("ShowInfoBlurb"))
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("ShowInfoBlurb", Value.ToString)
        End Set
    End Property

    Public Property IncludePriorMorningGoals() As Boolean
        Get
            Return CBool(GetSetting("IncludePriorMorningGoals"))
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("IncludePriorMorningGoals", Value.ToString)
        End Set
    End Property

    Public Property IncludeSelectedMorningGoals() As Boolean
        Get
            Return CBool(GetSetting("IncludeSelectedMorningGoals"))
        End Get
        Set(ByVal Value As Boolean)
            SetSetting("IncludeSelectedMorningGoals", Value.ToString)
        End Set
    End Property

    Public Property PreviousMorningGoalsEntryID() As String
        Get
            Return GetSetting("PreviousMorningGoalsEntryID")
        End Get
        Set(ByVal Value As String)
            SetSetting("PreviousMorningGoalsEntryID", Value)
        End Set
    End Property

    ''' <summary>
    ''' No getter exists for this key or for MachineName. What is stored can only be read from
    ''' Settings.Config itself.
    ''' </summary>
    Public WriteOnly Property ViewXML() As String
        Set(ByVal Value As String)
            SetSetting("ViewXML", Value)
        End Set
    End Property

    Public WriteOnly Property MachineName() As String
        Set(ByVal Value As String)
            SetSetting("MachineName", Value)
        End Set
    End Property

End Module
