''' <summary>
''' Holds the program's user settings in memory. It loads them from the registry at construction,
''' and they are written back only when RegistryStoreSettings is called.
''' </summary>
Class clsSettings
    '-> Registry Related Declarations
    Dim oReg As clsRegistry

    '-> Program Execution Specific Constants
    Private _sRuntimeProgVersion As String          '-> App Major, Minor, & Build
    Private _sRuntimeDefLogFileText As String   '-> Default/Sample LogFilePath text

    Private _sPublisherName As String = ""
    Private _sApplicationName As String = ""


    '-> Specifc User Setting Variables
    Private _sMonitoredFolders As String = ""
    Private _sLastPrgmRunVer As String = ""
    ''' <summary>
    ''' Field initializers run before the constructor body, so this copies Nothing.
    ''' RegistryRetreiveSettings replaces it during construction.
    ''' </summary>
    Private _sLogFilePath As String = _sRuntimeDefLogFileText
    Private _bEventLogging As Boolean = True
    ''' <summary>
    ''' These False values do not last. RegistryRetreiveSettings sets each event flag to True when
    ''' nothing usable is stored.
    ''' </summary>
    Private _bLogEventCreate As Boolean = False
    Private _bLogEventChange As Boolean = False
    Private _bLogEventRename As Boolean = False
    Private _bLogEventDelete As Boolean = False
    '
    '-> REGISTRY SERVICES STRINGS ***********************************************
    Private Const csReg_MonitoredFolders As String = "MonitoredFolders"
    Private Const csReg_LastProgVersionRun As String = "LastProgramRunVersion"
    Private Const csReg_LogFilePath As String = "LogFilePath"
    Private Const csReg_EventLoggingEnabled As String = "EventLoggingEnabled"
    Private Const csReg_LogEvent_Create As String = "EventLogCreate"
    Private Const csReg_LogEvent_Change As String = "EventLogChange"
    Private Const csReg_LogEvent_Rename As String = "EventLogRename"
    Private Const csReg_LogEvent_Delete As String = "EventLogDelete"
    '****************************************************************************

    '
    Friend Sub New(ByVal sPublisherName As String, _
                   ByVal sApplicationName As String, _
                   ByVal sAppMajorMinorBuild As String, _
                   ByVal sDefaultLogFileText As String)
        '
        'Initialize Registry interface class and load default values
        On Error Resume Next
        ' The registry path is fixed here. Setting PublisherName or ApplicationName later does not
        ' change where settings are read or written.
        oReg = New clsRegistry(sPublisherName, sApplicationName)
        _sRuntimeDefLogFileText = sDefaultLogFileText
        _sRuntimeProgVersion = sAppMajorMinorBuild
        '
        RegistryRetreiveSettings()
    End Sub
    '
    Friend Sub RegistryRetreiveSettings()
        '
        'Get Program file paths and Form settings from Registry here
        '
        Try
            _sMonitoredFolders = oReg.GetUserSetting(csReg_MonitoredFolders, "").Trim
        Catch ex As Exception
            _sMonitoredFolders = ""
        End Try

        Try
            ' Until RegistryStoreSettings runs, this holds the version from the previous run. On a
            ' first run it is "".
            _sLastPrgmRunVer = oReg.GetUserSetting(csReg_LastProgVersionRun, "").Trim
        Catch ex As Exception
            _sLastPrgmRunVer = _sRuntimeProgVersion
        End Try

        Try
            ' A missing value gives the default log text. A value saved as empty reads back as ""
            ' after Trim, not as the default.
            _sLogFilePath = oReg.GetUserSetting(csReg_LogFilePath, _sRuntimeDefLogFileText).Trim
        Catch ex As Exception
            _sLogFilePath = _sRuntimeDefLogFileText
        End Try

        Try
            ' Booleans are stored as "True" or "False" by CStr. A missing value uses the "True"
            ' default, and empty or unparsable text throws in CBool and also ends up True.
            _bEventLogging = CBool(oReg.GetUserSetting(csReg_EventLoggingEnabled, "True"))
        Catch ex As Exception
            _bEventLogging = True
        End Try

        Try
            _bLogEventCreate = CBool(oReg.GetUserSetting(csReg_LogEvent_Create, "True"))
        Catch ex As Exception
            _bLogEventCreate = True
        End Try

        Try
            _bLogEventChange = CBool(oReg.GetUserSetting(csReg_LogEvent_Change, "True"))
        Catch ex As Exception
            _bLogEventChange = True
        End Try

        Try
            _bLogEventRename = CBool(oReg.GetUserSetting(csReg_LogEvent_Rename, "True"))
        Catch ex As Exception
            _bLogEventRename = True
        End Try

        Try
            _bLogEventDelete = CBool(oReg.GetUserSetting(csReg_LogEvent_Delete, "True"))
        Catch ex As Exception
            _bLogEventDelete = True
        End Try
    End Sub
    '
    Friend Sub RegistryStoreSettings()
        'Put all Program user choices and saved files locations settings here
        On Error Resume Next

        oReg.SaveUserSetting(csReg_MonitoredFolders, _sMonitoredFolders)
        ' This writes the running version, not LastProgramRunVersion, so the next start sees this
        ' run's version.
        oReg.SaveUserSetting(csReg_LastProgVersionRun, _sRuntimeProgVersion)   'last version to run
        oReg.SaveUserSetting(csReg_LogFilePath, _sLogFilePath)

        'save event log state of enb/disable and events to log
        oReg.SaveUserSetting(csReg_EventLoggingEnabled, CStr(_bEventLogging))
        ' The same boolean text format is used for all four event flags, matching the CBool reads
        ' in RegistryRetreiveSettings.
        oReg.SaveUserSetting(csReg_LogEvent_Create, CStr(_bLogEventCreate))
        oReg.SaveUserSetting(csReg_LogEvent_Change, CStr(_bLogEventChange))
        oReg.SaveUserSetting(csReg_LogEvent_Rename, CStr(_bLogEventRename))
        oReg.SaveUserSetting(csReg_LogEvent_Delete, CStr(_bLogEventDelete))

    End Sub
    '
    Friend Sub RegRecallFormDimensions(ByRef oForm As System.Windows.Forms.Form)
        '
        'Restore parent form size and location
        On Error Resume Next
        oReg.RegRecallFormDimensions(oForm)
    End Sub
    '
    Friend Sub RegStoreFormDimensions(ByRef oForm As System.Windows.Forms.Form)
        'Save parent form size and location
        On Error Resume Next
        oReg.RegStoreFormDimensions(oForm)
    End Sub
    '
    Friend Sub RegSetAppKey(ByRef lKeyRoot As Integer, _
                            ByRef sKeyName As String, _
                            ByRef sSubKeyRef As String, _
                            ByRef sKeyVal As String)

        'Saves a registry key value to the registry database under the
        'given root key. Full path info must be provided for sKeyName.
        '
        'Key values are written as strings.  This was done so no determination of
        'type for that key value is required before saving it. No data validation
        'is done in this function.
        On Error Resume Next
        ' An empty sKeyVal is written as a single space, and an empty key path or value name
        ' writes nothing.
        oReg.SetApplicationKey( _
               lKeyRoot, _
               sKeyName, _
               sSubKeyRef, _
               sKeyVal)

    End Sub
    '
    Friend Sub RegDeleteAppKey(ByRef lKeyRoot As Integer, _
                               ByRef sKeyName As String, _
                               ByRef sSubKeyRef As String)

        'This function accesses the lKeyRoot sKeyName:sSubKeyRef registry value
        'and deletes it.
        'lKeyRoot is the root type Classes, User or Machine see application namespace for values
        'keyname is the sub key
        'sSubKeyRef is the name of the value
        On Error Resume Next
        ' lKeyRoot must be one of the HKEY handle values, because it is passed to the API
        ' unmapped.
        oReg.DeleteApplicationKey(lKeyRoot, sKeyName, sSubKeyRef)
    End Sub
    '
    Friend Property PublisherName() As String
        Get
            Return _sPublisherName
        End Get
        Set(ByVal Value As String)
            _sPublisherName = Value
        End Set
    End Property
    '
    Friend Property ApplicationName() As String
        Get
            Return _sApplicationName
        End Get
        Set(ByVal Value As String)
            _sApplicationName = Value
        End Set
    End Property
    '
    Friend Property MonitoredFolders() As String
        Get
            ' This is a single string stored as one registry value.
            Return _sMonitoredFolders
        End Get
        Set(ByVal Value As String)
            _sMonitoredFolders = Value
        End Set
    End Property
    '
    Friend Property LastProgramRunVersion() As String
        Get
            Return _sLastPrgmRunVer
        End Get
        Set(ByVal Value As String)
            _sLastPrgmRunVer = Value
        End Set
    End Property
    '
    Friend Property LogFilePath() As String
        Get
            Return _sLogFilePath
        End Get
        Set(ByVal Value As String)
            _sLogFilePath = Value
        End Set
    End Property
    '
    Friend Property LoggingEventsEnabled() As Boolean
        Get
            Return _bEventLogging
        End Get
        Set(ByVal Value As Boolean)
            _bEventLogging = Value
        End Set
    End Property
    '
    Friend Property LogEventCreate() As Boolean
        Get
            Return _bLogEventCreate
        End Get
        Set(ByVal Value As Boolean)
            _bLogEventCreate = Value
        End Set
    End Property
    '
    Friend Property LogEventChange() As Boolean
        Get
            Return _bLogEventChange
        End Get
        Set(ByVal Value As Boolean)
            _bLogEventChange = Value
        End Set
    End Property
    '
    Friend Property LogEventRename() As Boolean
        Get
            Return _bLogEventRename
        End Get
        Set(ByVal Value As Boolean)
            _bLogEventRename = Value
        End Set
    End Property
    '
    Friend Property LogEventDelete() As Boolean
        Get
            Return _bLogEventDelete
        End Get
        Set(ByVal Value As Boolean)
            _bLogEventDelete = Value
        End Set
    End Property

End Class
