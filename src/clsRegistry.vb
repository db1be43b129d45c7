''' <summary>
''' Wraps the registry reads and writes for one publisher and application. Per-user values and
''' window placement go under HKEY_CURRENT_USER\Software\&lt;publisher&gt;\&lt;application&gt;\, and
''' the global and class-root helpers take a full key path from the caller.
''' </summary>
Class clsRegistry
    ''' <summary>
    ''' The layout must match the ANSI structure that GetVersionExA fills: five 4-byte integers
    ''' followed by a 128-character buffer.
    ''' </summary>
    Private Structure OSVERSIONINFO
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformId As Integer
        ''' <summary>
        ''' Its 128 characters are what make the structure 148 bytes, the size GetOsVersion declares.
        ''' </summary>
        <VBFixedString(ciFixedLengthStringLength), _
         System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=ciFixedLengthStringLength)> Public szCSDVersion() As Char
    End Structure
    Private Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure
    '
    'This function gets the version info of the OS. GetVersionEx is a Windows API function.
    Private Declare Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" (ByRef lpVersionInformation As OSVERSIONINFO) As Integer
    '
    Private Declare Function RegOpenKeyEx Lib "advapi32" Alias "RegOpenKeyExA" (ByVal hKey As Integer, _
                                         ByVal lpSubKey As String, _
                                         ByVal ulOptions As Integer, _
                                         ByVal samDesired As Integer, _
                                         ByRef phkResult As Integer) As Integer
    '
    Private Declare Function RegCloseKey Lib "advapi32" Alias "RegCloseKey" (ByVal hKey As Integer) As Integer
    '
    'This function is not normally needed but is avilable if a registry value needs to be deleted.
    Private Declare Function RegDeleteValueEx Lib "advapi32" Alias "RegDeleteValueA" (ByVal hKey As Integer, ByVal lpValueName As String) As Integer
    'API Constants
    Const READ_CONTROL = &H20000
    Const STANDARD_RIGHTS_ALL = &H1F0000
    Const STANDARD_RIGHTS_EXECUTE = (READ_CONTROL)
    Const STANDARD_RIGHTS_READ = (READ_CONTROL)
    Const STANDARD_RIGHTS_WRITE = (READ_CONTROL)
    Const STANDARD_RIGHTS_REQUIRED = &HF0000
    Const SYNCHRONIZE = &H100000
    Const KEY_SET_VALUE As Short = &H2S
    Const KEY_QUERY_VALUE As Short = &H1S
    Const KEY_NOTIFY As Short = &H10S
    Const KEY_ENUMERATE_SUB_KEYS As Short = &H8S
    Const KEY_CREATE_SUB_KEY As Short = &H4S
    Const KEY_CREATE_LINK As Short = &H20S
    ''' <summary>
    ''' Evaluates to &amp;HF0000 + &amp;H3F = &amp;HF003F. DeleteApplicationKey opens the key with
    ''' these rights.
    ''' </summary>
    Const KEY_ALL_ACCESS = STANDARD_RIGHTS_REQUIRED + KEY_QUERY_VALUE + KEY_SET_VALUE + KEY_CREATE_SUB_KEY + KEY_ENUMERATE_SUB_KEYS + _
                                KEY_NOTIFY + KEY_CREATE_LINK
    ''' <summary>
    ''' Evaluates to &amp;H20019, and KEY_WRITE below evaluates to &amp;H20006.
    ''' </summary>
    Const KEY_READ = KEY_QUERY_VALUE + KEY_ENUMERATE_SUB_KEYS + KEY_NOTIFY + STANDARD_RIGHTS_READ
    Const KEY_WRITE = KEY_SET_VALUE + KEY_CREATE_SUB_KEY + STANDARD_RIGHTS_WRITE
    Const KEY_EXECUTE = KEY_READ
    '
    Const HKEY_CLASSES_ROOT As Integer = &H80000000
    ''' <summary>
    ''' These are the predefined Windows root handles. GetApplicationKey and SetApplicationKey map
    ''' only classes root, current user and local machine to .NET keys, and DeleteApplicationKey
    ''' passes the number straight to the API as a handle.
    ''' </summary>
    Const HKEY_CURRENT_USER As Integer = &H80000001
    Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Const HKEY_USERS As Integer = &H80000003
    Const HKEY_PERFORMANCE_DATA As Integer = &H80000004
    Const HKEY_CURRENT_CONFIG As Integer = &H80000005
    Const HKEY_DYN_DATA As Integer = &H80000006
    '
    Const ERROR_SUCCESS As Short = 0
    Const REG_SZ As Short = 1
    Const REG_EXPAND_SZ As Short = 2
    Const REG_BINARY As Short = 3
    Const REG_DWORD As Short = 4
    Const REG_OPTION_NON_VOLATILE As Short = 0
    '
    Private Const S_OK As Short = 0
    Private Const S_FALSE As Short = 1
    Private Const E_INVALIDARG As Integer = -2147024809
    Private Const ciFixedLengthStringLength As Short = 128
    '
    Private msAppName As String = ""
    Private msPublisherName As String = ""
    Private msKeyBaseName As String = ""
    '
    Friend Sub New(ByVal sPublisherName As String, ByVal sAppName As String)
        msPublisherName = sPublisherName
        msAppName = sAppName
        ' Example: publisher "Pub" and application "App" give "Software\Pub\App\". An empty
        ' publisher gives "Software\\App\", which the loop below turns into "Software\App\".
        msKeyBaseName = ("Software\" & msPublisherName & "\" & msAppName & "\")
        'ensure there is no double backslash within the KeyBase Name
        While InStr(msKeyBaseName, "\\") > 0
            msKeyBaseName = Replace(msKeyBaseName, "\\", "\")
        End While
    End Sub
    '
    Friend Function GetApplicationKey(ByRef lKeyRoot As Integer, _
                                      ByRef sKeyName As String, _
                                      ByRef sSubKeyRef As String, _
                                      ByRef sKeyVal As String) As Boolean

        ' Retrieves a registry value from the given root key and returns it
        ' as a string.
        ' Parameters:
        '        lKeyRoot - A constant that defines the registry root key HKEY_CURRENT_USER or
        '                    HKEY_LOCAL_MACHINE or HKEY_CLASSES_ROOT
        '                   use int values instead of constant names.
        '                    eg. not HKEY_CLASSES_ROOT rather &H80000000
        '        sKeyName - The name of the subkey to read
        '        sSubKeyRef - The value name to read
        '        sKeyVal - Used to store the result
        ' Prerequisites:  None
        ' Called By:      get<yourcustomsetting> functions
        ' Side Effects:   None
        Dim objRegistry As Microsoft.Win32.RegistryKey
        Dim objRegSetting As Microsoft.Win32.RegistryKey = Nothing

        Dim Error_Desc As String = ""

        ' This clears whatever the caller put in sKeyVal, so callers must apply their own default
        ' from the return value, not from the variable they passed.
        sKeyVal = ""

        Select Case lKeyRoot
            Case HKEY_CLASSES_ROOT
                objRegistry = Microsoft.Win32.Registry.ClassesRoot
            Case HKEY_CURRENT_USER
                objRegistry = Microsoft.Win32.Registry.CurrentUser
            Case HKEY_LOCAL_MACHINE
                objRegistry = Microsoft.Win32.Registry.LocalMachine
        End Select
        '
        Try
            ' Opens the key read-only. If the key is absent, the method returns False with sKeyVal
            ' left as "".
            objRegSetting = objRegistry.OpenSubKey(sKeyName)
            If Not objRegSetting Is Nothing Then
                ' If the value name is absent, GetValue returns Nothing and ToString throws. The
                ' catch then returns False, so False means the key or value is missing or unreadable.
                sKeyVal = objRegSetting.GetValue(sSubKeyRef).ToString
            Else
                Return False
            End If
        Catch ex As Exception
            Error_Desc = ex.Message
            Return False
        Finally
            If Not objRegSetting Is Nothing Then objRegSetting.Close()
        End Try

        If Error_Desc = "" And sKeyVal = "" Then
            Error_Desc = "No value found for requested registry key"
        End If

        Return True

    End Function
    '
    Friend Function SetApplicationKey(ByVal lKeyRoot As Integer, _
                                    ByVal sKeyName As String, _
                                    ByVal sSubKeyRef As String, _
                                    ByVal sKeyVal As String) As Boolean

        ' Sets the specified registry value
        '
        ' Parameters
        '       lKeyRoot - A a constant that defines the registry root key HKEY_CURRENT_USER or
        '                   HKEY_LOCAL_MACHINE or HKEY_CLASSES_ROOT
        '                   use int values instead of constant names.
        '                   eg. not HKEY_CLASSES_ROOT rather &H80000000
        '        sKeyName - The name of the subkey to set
        '        sSubKeyRef - The name of the value to set
        '        sKeyVal - The value to set the key to
        '
        'Prerequisites   setting procedure

        Dim objRegistry As Microsoft.Win32.RegistryKey
        Dim objSubKey As Microsoft.Win32.RegistryKey = Nothing
        Dim Error_Desc As String = ""

        Select Case lKeyRoot
            Case HKEY_CLASSES_ROOT
                objRegistry = Microsoft.Win32.Registry.ClassesRoot
            Case HKEY_CURRENT_USER
                objRegistry = Microsoft.Win32.Registry.CurrentUser
            Case HKEY_LOCAL_MACHINE
                objRegistry = Microsoft.Win32.Registry.LocalMachine
        End Select

        'Test all values to prevent exceptions and filter
        'calls for extraneous conditions
        If sKeyName = "" Or sSubKeyRef = "" Then
            ' Both a key path and a value name are required. Nothing is written without them.
            SetApplicationKey = False
            Exit Function
        ElseIf sKeyVal = "" Then
            ' An empty value is stored as one space. GetUserSetting trims it back to "" on read.
            sKeyVal = " "
        End If
        '
        'Write to Registry base
        Try
            objSubKey = objRegistry.OpenSubKey(sKeyName, True)
            If objSubKey Is Nothing Then
                ' CreateSubKey also creates any missing parent keys along the path, and the key is
                ' then reopened for writing.
                objRegistry.CreateSubKey(sKeyName).Close()
                objSubKey = objRegistry.OpenSubKey(sKeyName, True)
            End If
            If Not objSubKey Is Nothing Then
                ' A String argument is stored as REG_SZ, so every setting, numbers and booleans
                ' included, is kept as text.
                objSubKey.SetValue(sSubKeyRef, sKeyVal)
                Return True
            End If

        Catch ex As Exception
            Error_Desc = ex.Message
        Finally
            If Not objSubKey Is Nothing Then objSubKey.Close()
        End Try

        Return False


    End Function
    '
    Friend Function DeleteApplicationKey(ByRef lKeyRoot As Integer, _
                                         ByRef sKeyName As String, _
                                         ByRef sSubKeyRef As String) As Boolean

        'This function accesses the lKeyRoot sKeyName:sSubKeyRef registry value
        'and deletes it.
        'lKeyRoot is the root type Classes, User or Machine see application namespace for values
        'keyname is the sub key
        'sSubKeyRef is the name of the value
        Dim lErrCode As Integer
        Dim lResultKey As Integer

        On Error GoTo DeleteKeyError
        ' lKeyRoot goes to the API as a raw handle, so it must be one of the HKEY constants above.
        lErrCode = RegOpenKeyEx(lKeyRoot, sKeyName, 0, KEY_ALL_ACCESS, lResultKey)

        '
        If lErrCode = ERROR_SUCCESS OrElse lErrCode = S_OK Then
            ' This deletes only the named value. The key and its other values stay.
            lErrCode = RegDeleteValueEx(lResultKey, sSubKeyRef)
            If lErrCode = ERROR_SUCCESS Then
                DeleteApplicationKey = True
                lErrCode = RegCloseKey(lResultKey)
                Exit Function
            End If
        End If
DeleteKeyError:
        DeleteApplicationKey = False
        lErrCode = RegCloseKey(lResultKey)
    End Function
    '
    Friend Function GetOsVersion(ByRef lMajorVersion As Integer, _
                               ByRef lMinorVersion As Integer, _
                               ByRef lBuildNum As Integer, _
                               ByRef lPlatformId As Integer) As Boolean
        'notes: winnt = vista, windows xp = winnt v5.x, 95 = windows explorer(winnt nn = 95)
        On Error Resume Next
        Dim OSVERSIONINFO As OSVERSIONINFO

        ' The size field must be set before the call or GetVersionEx fails: 5 × 4 + 128 = 148.
        OSVERSIONINFO.dwOSVersionInfoSize = 148
        OSVERSIONINFO.dwBuildNumber = 0
        OSVERSIONINFO.dwMajorVersion = 0
        OSVERSIONINFO.dwMinorVersion = 0
        OSVERSIONINFO.dwPlatformId = 0

        'Call the function that retreives the OS info from the operating system
        If GetVersionEx(OSVERSIONINFO) = 0 Then

            'set to false if the function fails.
            GetOsVersion = False
        Else

            'Return some value
            lMajorVersion = OSVERSIONINFO.dwMajorVersion
            lMinorVersion = OSVERSIONINFO.dwMinorVersion
            lBuildNum = OSVERSIONINFO.dwBuildNumber
            lPlatformId = OSVERSIONINFO.dwPlatformId
            GetOsVersion = True
            Exit Function
        End If
        GetOsVersion = False
    End Function
    '
    '
    '********** examples of specific settings functions
    '
    Friend Sub SaveFormPositionTop(ByRef sFormName As String, ByRef sFormTop As Integer)
        'Saves form corrdinate
        On Error Resume Next
        ' The Integer is converted to text for the String parameter, so a top of 120 is stored as
        ' "120" under the value "<form name>-Top".
        SetApplicationKey( _
                                  HKEY_CURRENT_USER, _
                                  msKeyBaseName, _
                                  sFormName & "-Top", _
                                  sFormTop)
    End Sub
    '
    Friend Sub SaveFormPositionLeft(ByRef sFormName As String, ByRef lLeft As Integer)

        'Saves form corrdinate
        On Error Resume Next
        SetApplicationKey( _
                                  HKEY_CURRENT_USER, _
                                  msKeyBaseName, _
                                  sFormName & "-Left", _
                                  lLeft)
    End Sub
    '
    Friend Sub SaveFormPositionHeight(ByRef sFormName As String, ByRef lHeight As Integer)

        'Saves form corrdinate
        On Error Resume Next
        SetApplicationKey( _
                                  HKEY_CURRENT_USER, _
                                  msKeyBaseName, _
                                  sFormName & "-Height", _
                                  lHeight)
    End Sub
    '
    Friend Sub SaveFormPositionWidth(ByRef sFormName As String, ByRef lWidth As Integer)
        'Saves form corrdinate
        On Error Resume Next
        SetApplicationKey( _
                                  HKEY_CURRENT_USER, _
                                  msKeyBaseName, _
                                  sFormName & "-Width", _
                                  lWidth)
    End Sub
    '
    Friend Function GetFormPositionTop(ByRef sFormName As String, ByVal lDefault As Integer) As Integer
        'Reads Form corrdinate
        On Error Resume Next
        ' GetApplicationKey clears sTmp, so this initial value is never returned. The default
        ' comes back only through Return lDefault.
        Dim sTmp As String = lDefault
        '
        If GetApplicationKey( _
                                    HKEY_CURRENT_USER, _
                                    msKeyBaseName, _
                                    sFormName & "-Top", sTmp) = True Then
            ' A missing or non-numeric value falls back to the default. IsNumeric accepts
            ' decimals, and CInt rounds them, so "12.6" becomes 13.
            If IsNumeric(sTmp) Then
                Return CInt(sTmp)
            Else
                Return lDefault
            End If
        Else
            Return lDefault
        End If
    End Function
    '
    Friend Function GetFormPositionLeft(ByRef sFormName As String, ByVal lDefault As Integer) As Integer
        'Reads Form corrdinate
        On Error Resume Next
        Dim sTmp As String = lDefault
        '
        If GetApplicationKey( _
                                    HKEY_CURRENT_USER, _
                                    msKeyBaseName, _
                                    sFormName & "-Left", _
                                    sTmp) = True Then
            If IsNumeric(sTmp) Then
                Return CInt(sTmp)
            Else
                Return lDefault
            End If
        Else
            Return lDefault
        End If
    End Function
    '
    Friend Function GetFormPositionHeight(ByRef sFormName As String, ByVal lDefault As Integer) As Integer
        'Reads Form corrdinate
        On Error Resume Next
        Dim sTmp As String = lDefault
        '
        If GetApplicationKey( _
                                    HKEY_CURRENT_USER, _
                                    msKeyBaseName, _
                                    sFormName & "-Height", _
                                    sTmp) = True Then
            If IsNumeric(sTmp) Then
                Return CInt(sTmp)
            Else
                Return lDefault
            End If
        Else
            Return lDefault
        End If
    End Function
    '
    Friend Function GetFormPositionWidth(ByVal sFormName As String, ByVal lDefault As Integer) As Integer
        'Reads Form corrdinate
        On Error Resume Next
        Dim sTmp As String = lDefault
        '
        If GetApplicationKey( _
                                    HKEY_CURRENT_USER, _
                                    msKeyBaseName, _
                                    sFormName & "-Width", _
                                    sTmp) = True Then
            If IsNumeric(sTmp) Then
                Return CInt(sTmp)
            Else
                Return lDefault
            End If
        Else
            Return lDefault
        End If
    End Function
    '
    '
    Friend Sub SaveUserSetting(ByVal sSettingName As String, ByRef sSettingValue As String)
        'Saves user specific setting value
        On Error Resume Next
        SetApplicationKey( _
                                  HKEY_CURRENT_USER, _
                                  msKeyBaseName, _
                                  sSettingName, _
                                  sSettingValue)
    End Sub
    '
    Friend Function GetUserSetting(ByVal sSettingName As String, Optional ByVal sDefault As String = "") As String
        'Retrieves user specific setting value
        On Error Resume Next
        Dim sTmp As String = ""
        If GetApplicationKey(HKEY_CURRENT_USER, msKeyBaseName, sSettingName, sTmp) = True Then
            ' Trim strips the single space that SetApplicationKey stores for an empty value.
            Return Trim(sTmp)
        Else
            Return sDefault
        End If
    End Function
    '
    Friend Sub SaveGlobalSetting(ByVal sKeyName As String, ByVal sSettingName As String, ByVal sSettingValue As String)

        'Saves machine specific setting value
        On Error Resume Next
        SetApplicationKey( _
                                  HKEY_LOCAL_MACHINE, _
                                  sKeyName, _
                                  sSettingName, _
                                  sSettingValue)
    End Sub
    '
    Friend Function GetGlobalSetting(ByVal sKeyName As String, ByVal sSettingName As String, Optional ByVal sDefault As String = "") As String

        'Retrieves machine specific setting value
        On Error Resume Next
        Dim sTmp As String = ""
        If GetApplicationKey(HKEY_LOCAL_MACHINE, sKeyName, sSettingName, sTmp) = True Then
            ' This value is not trimmed, so a setting saved as empty reads back as " ".
            Return sTmp
        Else
            Return sDefault
        End If
    End Function
    '
    Friend Sub SaveClassRootSetting(ByVal sKeyName As String, ByVal sSettingName As String, ByVal sSettingValue As String)
        On Error Resume Next
        SetApplicationKey( _
                                  HKEY_CLASSES_ROOT, _
                                  sKeyName, _
                                  sSettingName, _
                                  sSettingValue)
    End Sub
    '
    Friend Function GetClassRootSetting(ByVal sKeyName As String, ByVal sSettingName As String) As String
        'Retrieves class root setting value
        On Error Resume Next
        Dim sTmp As String = ""
        If GetApplicationKey( _
                                    HKEY_CLASSES_ROOT, _
                                    sKeyName, _
                                    sSettingName, _
                                    sTmp) = True Then
            Return sTmp
        Else
            Return ""
        End If
    End Function
    '
    Friend Sub RegRecallFormDimensions(ByRef frmCurrForm As System.Windows.Forms.Form)
        '
        'Wrapper function to setup retreival of form placement info.
        On Error Resume Next
        Dim iTop As Integer
        Dim iWidth As Integer
        Dim iHeight As Integer
        Dim iLeft As Integer
        ' The form's current values serve as defaults, so a form with nothing stored stays where
        ' it is.
        iTop = GetFormPositionTop(frmCurrForm.Name, frmCurrForm.Top)
        iLeft = GetFormPositionLeft(frmCurrForm.Name, frmCurrForm.Left)

        'Dont allow Top-Left Of Form TO Be Stored in corner where you cant click on ControlBox!
        If iLeft < 0 Then iLeft = 0
        If iTop < 0 Then iTop = 0
        'Is It Past Maximum Ranges?
        If iLeft > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width Then iLeft = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - 200
        If iTop > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height Then iTop = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 200
        ' Position is applied before size, and a position that is clamped or restored is still set
        ' even when no size is stored.
        frmCurrForm.Top = iTop
        frmCurrForm.Left = iLeft
        ' Size is restored only for sizable borders, the same condition RegStoreFormDimensions
        ' uses when saving.
        If frmCurrForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Or frmCurrForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow Then
            iWidth = GetFormPositionWidth(frmCurrForm.Name, frmCurrForm.Width)
            iHeight = GetFormPositionHeight(frmCurrForm.Name, frmCurrForm.Height)
            If iWidth > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width Then iWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - 200
            If iHeight > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height Then iHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 200
            ' A stored size can only enlarge the form. A smaller stored width or height leaves the
            ' current size in place.
            If iWidth > frmCurrForm.Width Then frmCurrForm.Width = iWidth
            If iHeight > frmCurrForm.Height Then frmCurrForm.Height = iHeight
        End If

    End Sub
    '
    Friend Sub RegStoreFormDimensions(ByRef frmCurrForm As System.Windows.Forms.Form)

        'Wrapper function to setup of form placement for storage
        On Error Resume Next
        'Only store the Top and Left of a FORM if the form is Normal.
        If frmCurrForm.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            'Save Top-Left of the Form
            SaveFormPositionTop(frmCurrForm.Name, frmCurrForm.Top)
            SaveFormPositionLeft(frmCurrForm.Name, frmCurrForm.Left)
            'Save Width & Height if Form is 'Normal' and its Border Style is 'Sizable'
            If frmCurrForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Or frmCurrForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow Then
                ' Width and height are saved only for sizable borders, so fixed-size forms always
                ' keep their own size.
                SaveFormPositionWidth(frmCurrForm.Name, frmCurrForm.Width)
                SaveFormPositionHeight(frmCurrForm.Name, frmCurrForm.Height)
            End If
        Else
            'Don't Save the Top or Left of a FORM if it is Minimized or Maximized,
            'only reset a negative Top or Left back to 0.
            If frmCurrForm.Top < 0 Then SaveFormPositionTop(frmCurrForm.Name, 0)
            ' A minimized form reports large negative coordinates. Only negative values are
            ' overwritten with 0, so an in-range position saved while the form was normal is kept.
            If frmCurrForm.Left < 0 Then SaveFormPositionLeft(frmCurrForm.Name, 0)
        End If
    End Sub
End Class
