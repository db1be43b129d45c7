' Holds the program-wide constants for the application's identity and web locations, the shared
' settings instance, and the kinds of file-system event the program distinguishes.
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Security.Cryptography

Module modCheck5
    Friend Const csPublisher As String = "Lorsaren"
    Friend Const csAppName As String = "Check5"

    Friend Const csWebPageBase As String = "http://www.Lorsaren.net"
    ''' <summary>
    ''' A relative path, meant to be appended to the base web address to reach the release log.
    ''' </summary>
    Friend Const csReleaseNotesSuffix As String = "/documentation/Check5_Release_Log.txt"
    Friend Const csWebPage As String = "http://www.Lorsaren.net/Check5.aspx"
    Friend Const csWebUpdateFile As String = "http://www.Lorsaren.net/Check5/Builds/ProgVersion.txt"

    ''' <summary>
    ''' This module-level instance is Nothing until something assigns it.
    ''' </summary>
    Friend oSettings As clsSettings

    Friend Enum enFileEventType
        Create
        Change
        Rename
        Delete
    End Enum
End Module
