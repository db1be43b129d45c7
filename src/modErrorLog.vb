' Appends an error record to a log file in the temporary folder, and swallows any failure while
' writing. Each record holds a timestamp, the source file and function, the major.minor.build
' version, the message and an optional context line, followed by two blank lines as a separator.
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Windows.Forms

Module modErrorLog
    Friend Sub WriteErrorToLog(ByRef sErrorSourceFile As String, ByRef sErrorSourceFunction As String, _
                        ByRef sErrorMessage As String, Optional ByRef sErrorContext As String = "")
        Dim oFS As FileStream = Nothing
        Dim oSW As StreamWriter = Nothing

        ' Calls that lack a source file, a function or a message are dropped without writing
        ' anything.
        If sErrorSourceFile = "" Or sErrorSourceFunction = "" Or sErrorMessage = "" Then Exit Sub

        Dim sErrorLog As String
        Try
            ' Spaces are stripped from the product name, and the generic file name is used if
            ' reading the name fails.
            sErrorLog = Path.GetTempPath & "_" & Replace(My.Application.Info.ProductName, " ", "") & "_ErrorLog.log"
        Catch ex As Exception
            sErrorLog = Path.GetTempPath & "ErrorLog.log"
        End Try

        Try
            If File.Exists(sErrorLog) Then
                oFS = File.OpenWrite(sErrorLog)
            Else
                oFS = File.Create(sErrorLog, 1000)
            End If
            oSW = New StreamWriter(oFS)
            ' OpenWrite keeps the existing content but starts at offset zero, so the position is
            ' moved to the end to append rather than overwrite.
            oFS.Position = oFS.Length
            oSW.WriteLine(Now.ToString)
            oSW.WriteLine(sErrorSourceFile & " - " & sErrorSourceFunction & "()")
            oSW.WriteLine(My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build)
            oSW.WriteLine(sErrorMessage)
            If sErrorContext <> "" Then oSW.WriteLine(sErrorContext)
            oSW.WriteLine()
            oSW.WriteLine()
            oSW.Close()
            oFS.Close()
            oSW = Nothing
            oFS = Nothing
        Catch ex0 As Exception
            Try
                oFS.Close()
                oSW = Nothing
                oFS = Nothing
            Catch ex1 As Exception
                'do nothing
            End Try
        End Try
    End Sub
End Module
