Option Strict On
Option Explicit On
Module modFileIOUtils
	
	''' <summary>
	''' This is the ANSI entry point, so string arguments are converted to the system code page and
	''' characters outside it are lost. Values greater than 32 mean success.
	''' </summary>
	Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
	
	' Needed to test if files are already open and unavailable
	Private Declare Function Open Lib "kernel32" Alias "_lopen" (ByVal lpPathName As String, ByVal iReadWrite As Integer) As Integer
	Private Declare Function Close Lib "kernel32" Alias "_lclose" (ByVal hFile As Integer) As Integer

	'MS Windows started module constants
	Private Const SW_NORMAL As Short = 1
	'MS Windows started error codes for ShellExecute API function
	Private Const ERROR_OUT_OF_RESOURCES As Short = 0
	Private Const ERROR_FILE_NOT_FOUND As Short = 2
	Private Const ERROR_PATH_NOT_FOUND As Short = 3
	Private Const ERROR_BAD_FORMAT As Short = 11
	Private Const SE_ERR_ACCESSDENIED As Short = 5
	Private Const SE_ERR_OOM As Short = 8
	Private Const SE_ERR_ASSOCINCOMPLETE As Short = 27
	Private Const SE_ERR_NOASSOC As Short = 31
	Private Const cMAX_PATH As Short = 255
	'=============================================================================
	'...................................PUBLIC........................................
	'=============================================================================
	
	'=============================================================================
	'Purpose....: Return the FileLen
	'=============================================================================
	Friend Function LocFileByteLen(ByRef sFilePathAndName As String) As Long
		Try
			' A missing file and any error both give 0, the same as an empty file, so 0 does not
			' tell these cases apart.
			If System.IO.File.Exists(sFilePathAndName) Then
				Dim oFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFilePathAndName)
				LocFileByteLen = oFile.Length
			Else
				LocFileByteLen = 0
			End If
		Catch oEx As Exception
			LocFileByteLen = 0
		End Try
	End Function
	
	'=============================================================================
	'Purpose....: Auto adjusts scale depending on MinimalCalculated Byte size. If Bytesequals 10 MB it will show 10.2 MB
	'Incoming...: sBytes as string e.g. 28211
	'Return.....: 27 Kb
	'=============================================================================
	Friend Function FileSizeDynamicText(ByVal sBytes As String, ByRef bBaseUnitBytes As Boolean) As String
		' Single keeps about seven significant digits, so large counts are approximated before
		' dividing. Results are rounded to two decimals.
		Dim fBytes As Single
		Dim sDisplaySize As String = ""
		
		Try
			' Non-numeric input, negative values, and values of 1024 PB or more match no branch
			' and return an empty string. Any conversion error does the same.
			If IsNumeric(sBytes) Then
				fBytes = CSng(sBytes)
				
				' caller is requesting BYTES value. in bytes as NxxxBx e.g. 123 B
				If fBytes = 0 Then
					If bBaseUnitBytes = True Then
						sDisplaySize = "0 Bytes"
					Else
						sDisplaySize = "0 Bits"
					End If
				Else
					' The thresholds are powers of 1024. For example, 28211 bytes gives 28211 /
					' 1024 = 27.549..., shown as "27.55 KB".
					If fBytes > 0 And fBytes < 1024 Then 
						If bBaseUnitBytes = True Then
							sDisplaySize = CStr(fBytes) & " Bytes"
						Else
							' 1 Byte = 8 Bits
							' modify with correct ratio
							sDisplaySize = CStr(fBytes * 8) & " Bits"
						End If
					ElseIf fBytes >= 1024 And fBytes < 1048576 Then 
						' Bit units divide by the byte unit over 8: 1024 / 8 = 128 for Kbits,
						' 1048576 / 8 = 131072 for Mbits, and so on.
						If bBaseUnitBytes = True Then
							sDisplaySize = decimal.Round(CDec(fBytes / 1024), 2).ToString & " KB"
						Else
							' 1 Kilobyte = 8 Kilobits
							' modify with correct ratio
							sDisplaySize = decimal.Round(CDec(fBytes / 128), 2).ToString & " Kbits"
						End If
					ElseIf fBytes >= 1048576 And fBytes < 1073741824 Then 
						If bBaseUnitBytes = True Then
							sDisplaySize = decimal.Round(CDec(fBytes / 1048576), 2).ToString & " MB"
						Else
							' 1 Megabyte = 8 Megabit
							' 1 MiB = (1024 x 1024) Byte = 1024 Kb = 1048576 Bytes
							'       = (1024 x 1024) x 8 bit = 8388608 bits
							'modify with correct ratio
							sDisplaySize = decimal.Round(CDec(fBytes / 131072), 2).ToString & " Mbits"
						End If
					ElseIf fBytes >= 1073741824 And fBytes < 1099511627776 Then 
						If bBaseUnitBytes = True Then
							sDisplaySize = decimal.Round(CDec(fBytes / 1073741824), 2).ToString & " GB"
						Else
							' 1 Gigabyte = 8 Gigabit
							' 1 GiB = 1024 Mb
							' 1 GiB = (1024 x 1024 x 1024) Byte = 1048576 Kb = 1024 Mb = 1073741824 bytes
							'       = (1024 x 1024 x 1024) x 8 bit = 8589934592 bits
							'modify with correct ratio
							sDisplaySize = decimal.Round(CDec(fBytes / 134217728), 2).ToString & " Gbits"
						End If
					ElseIf fBytes >= 1099511627776 And fBytes < 1125899906842624 Then 
						If bBaseUnitBytes = True Then
							sDisplaySize = decimal.Round(CDec(fBytes / 1099511627776), 2).ToString & " TB"
						Else
							' 1 Terabyte = 8 Terabit
							'modify with correct ratio
							sDisplaySize = decimal.Round(CDec(fBytes / 137438953472), 2).ToString & " Tbits"
						End If
					ElseIf fBytes >= 1125899906842624 And fBytes < 1152921504606846976 Then 
						If bBaseUnitBytes = True Then
							sDisplaySize = decimal.Round(CDec(fBytes / 1125899906842624), 2).ToString & " PB"
						Else
							' 1 Petabyte = 8 Petabit
							' modify with correct ratio
							sDisplaySize = decimal.Round(CDec(fBytes / 140737488355328), 2).ToString & " Pbits"
						End If
					End If
				End If
			End If
		Catch oEx As Exception
		End Try
		
		FileSizeDynamicText = sDisplaySize
	End Function
	
	'=============================================================================
	'Purpose....: Separate and return the extension of a given filename
	'Incoming...: Ostensibly, a filename, but any value will work
	'Return.....: if extension exists: Lowercase, trimmed, leading dot.
	'......: if no extension exists: a zero-length string ("")
	'=============================================================================
	Friend Function FileExtension(ByVal sInput As String) As String
		Dim iPeriodCharPos As Integer = 0
		Dim sExt As String = ""
		
		Try
			' Start from the back of the sInput and walk forward
			iPeriodCharPos = InStr(1, StrReverse(sInput), ".")
			If InStr(1, FileNameFromPathAndName(sInput), ".") = 0 Then iPeriodCharPos = 0
			If iPeriodCharPos > 0 Then
				' Mid takes the iPeriodCharPos - 1 characters after that period. For example, "
				' Report.TXT " gives ".txt".
				sExt = "." & LCase(Trim(StrReverse(Mid(StrReverse(sInput), 1, iPeriodCharPos - 1))))
			Else
				sExt = ""
			End If
		Catch oEx As Exception
			sExt = ""
		End Try
		
		' clean up the extension
		Try
			' A trailing period, as in "name.", leaves only "." here, which counts as no
			' extension.
			If sExt = "." Then
				sExt = ""
			Else
				Do While InStr(sExt, "..") > 0
					sExt = Replace(sExt, "..", ".")
				Loop
			End If
		Catch oex As Exception
		Finally
			FileExtension = sExt.Trim
		End Try
		
	End Function
	
	'=============================================================================
	'Purpose....: For given file path/name, remove extension (if any) and return that string
	'Incoming...: Ostensibly, a filename, but any value will work
	'Return.....: if extension exists: file path/name - extension + period
	'......: if no extension exists: a zero-length string ("")
	'=============================================================================
	Friend Function FileWithoutExtension(ByVal sInput As String) As String
		Dim iPeriodCharPos As Integer = 0
		Dim sExt As String = ""
		
		Try
			' Start from the back of the sInput and walk forward
			iPeriodCharPos = InStr(1, StrReverse(sInput), ".")
			If InStr(1, FileNameFromPathAndName(sInput), ".") = 0 Then iPeriodCharPos = 0
			If iPeriodCharPos > 0 Then
				' Starting Mid one past the period drops both the extension and the period, so
				' "C:\dir\file.txt" gives "C:\dir\file".
				FileWithoutExtension = Trim(StrReverse(Mid(StrReverse(sInput), iPeriodCharPos + 1)))
			Else
				' Input without a period returns an empty string, not the input.
				FileWithoutExtension = ""
			End If
		Catch oEx As Exception
			FileWithoutExtension = ""
		End Try
	End Function
	
	
	'=============================================================================
	'Purpose....: For given file path/name, remove path (if any) and return filename
	'Incoming...: Any string
	'Return.....: if both forward and backslash exists the one closer to the filename
	'             Ex. "C:\Directory\Directory/file.txt", return file.txt
	'=============================================================================
	Friend Function FileNameFromPathAndName(ByVal sInput As String) As String
		On Error Resume Next
		' Start from the back of the sInput and walk forward
		Dim iFoundPos As Integer = InStr(1, StrReverse(sInput), "\")
		Dim iFoundPos2 As Integer = InStr(1, StrReverse(sInput), "/")
		
		' Position 1 in the reversed string is the last character, so the smaller position marks
		' the separator nearest the end. In "C:\Directory\Directory/file.txt" the "/" is found at
		' 9, before any "\", giving "file.txt". An input ending in a separator returns an empty
		' string.
		If iFoundPos > 0 And iFoundPos2 = 0 Then
			' Only found a backslash
			FileNameFromPathAndName = Trim(StrReverse(Mid(StrReverse(sInput), 1, iFoundPos - 1)))
		ElseIf iFoundPos = 0 And iFoundPos2 > 0 Then 
			' Only found a slash
			FileNameFromPathAndName = Trim(StrReverse(Mid(StrReverse(sInput), 1, iFoundPos2 - 1)))
		ElseIf iFoundPos > 0 And iFoundPos2 > 0 Then 
			' Found both backslash and slash
			' the backslash and slash which comes first on a reversed sInput will be closer to the end of the file/path string (and our filename)
			' that will be the character that ends the path char. keep everything before that point (File will be on the other side of the char)
			If iFoundPos < iFoundPos2 Then
				FileNameFromPathAndName = Trim(StrReverse(Mid(StrReverse(sInput), 1, iFoundPos - 1)))
			Else
				FileNameFromPathAndName = Trim(StrReverse(Mid(StrReverse(sInput), 1, iFoundPos2 - 1)))
			End If
		Else
			' no idea if this is a file or folder. 99% of the time can't tell.
			' you'd have to check for the file on the drive. since this is a string function (no IO), just return the whole string
			FileNameFromPathAndName = sInput
		End If
		
	End Function 'get filename from path
	
	
	'=============================================================================
	'Purpose....: For given file path/name, remove filename (if any) and return dir path that string
	'Incoming...: Any string
	'Return.....: if both forward and backslash exists the one closer to the filename
	'             Ex. "C:\Directory\Directory/file.txt", return C:\Directory\Directory/
	'=============================================================================
	Friend Function FilePathFromPathAndName(ByVal sInput As String, Optional ByVal bKeepTrailingSlash As Boolean = False) As String
		On Error Resume Next
		' Start from the back of the sInput and walk forward
		Dim iFoundPos As Integer = InStr(1, StrReverse(sInput), "\")
		Dim iFoundPos2 As Integer = InStr(1, StrReverse(sInput), "/")
		
		' Starting Mid at the separator position keeps the separator, and starting one past it
		' drops it. For "C:\a\b.txt" the reversed "\" is at 6, giving "C:\a\" with
		' bKeepTrailingSlash and "C:\a" without.
		If iFoundPos > 0 And iFoundPos2 = 0 Then
			' Only found a backslash
			If bKeepTrailingSlash = True Then
				FilePathFromPathAndName = StrReverse(Mid(StrReverse(sInput), iFoundPos))
			Else
				FilePathFromPathAndName = StrReverse(Mid(StrReverse(sInput), iFoundPos + 1))
			End If
		ElseIf iFoundPos = 0 And iFoundPos2 > 0 Then 
			' Only found a slash
			If bKeepTrailingSlash = True Then
				FilePathFromPathAndName = StrReverse(Mid(StrReverse(sInput), iFoundPos2))
			Else
				FilePathFromPathAndName = StrReverse(Mid(StrReverse(sInput), iFoundPos2 + 1))
			End If
		ElseIf iFoundPos > 0 And iFoundPos2 > 0 Then 
			' Found both backslash and slash
			' the backslash and slash which comes first on a reversed sInput will be closer to the end of the file/path string (and our filename)
			' that will be the character that ends the path char. keep everything before that point (File will be on the other side of the char)
			If iFoundPos < iFoundPos2 Then
				If bKeepTrailingSlash = True Then
					FilePathFromPathAndName = StrReverse(Mid(StrReverse(sInput), iFoundPos))
				Else
					FilePathFromPathAndName = StrReverse(Mid(StrReverse(sInput), iFoundPos + 1))
				End If
			Else
				If bKeepTrailingSlash = True Then
					FilePathFromPathAndName = StrReverse(Mid(StrReverse(sInput), iFoundPos2))
				Else
					FilePathFromPathAndName = StrReverse(Mid(StrReverse(sInput), iFoundPos2 + 1))
				End If
			End If
		Else
			' no idea if this is a file or folder. 99% of the time can't tell.
			' you'd have to check for the file on the drive. since this is a string function (no IO), just return the whole string
			FilePathFromPathAndName = sInput
		End If
		
	End Function
	'=============================================================================
	'Purpose....: For given a given folder, remove the folder name after the lowest order backslash
	'Incoming...: String consisting of a folder path
	'Return.....: String consisting of the previous higher folder path
	'=============================================================================
	
	Friend Function HigherFolderFromFolder(ByVal sPath As String, Optional ByVal bKeepTrailingSlash As Boolean = False) As String
		Dim iFoundPos As Integer
		
		
		On Error Resume Next
		' Start from the back of the path and walk forward
		' String returned will be in the form C:\Dir1\Dir2\....
		' essentially, if no error occured the return string will have a starting posistion for that last slah with the slahs being coutned from the back of the string (or less)
		'OR just have a zero
		
		sPath = Replace(sPath, "/", "\").Trim
		iFoundPos = InStr(1, StrReverse(sPath), "\")
		' A path ending in a separator finds it at position 1 of the reversed string. Searching
		' again from 2 skips it, so "C:\Dir1\Dir2\" gives "C:\Dir1", or "C:\Dir1\" when
		' bKeepTrailingSlash is True.
		If iFoundPos = 1 Then iFoundPos = InStr(2, StrReverse(sPath), "\")
		
		If iFoundPos <> 0 Then
			If bKeepTrailingSlash = True Then
				HigherFolderFromFolder = StrReverse(Mid(StrReverse(sPath), iFoundPos))
			Else
				HigherFolderFromFolder = StrReverse(Mid(StrReverse(sPath), iFoundPos + 1))
			End If
		Else
			' With no separator left, or with a root such as "C:\", the result is an empty string.
			HigherFolderFromFolder = ""
		End If
		
	End Function
	
	'=============================================================================
	'Purpose....: Remove standard invalid filename characters from the string
	'Incoming...: A string
	'Return.....: A string, clean from undesirables
	'=============================================================================
	Friend Function CleanInvalidFilename(ByVal sName As String) As String
		Dim iCharPos As Integer
		
		Try
			' "/" is allowed in folder (directory names), but not allowed in filenames
			iCharPos = InStr(sName, "/")
			' Each removal shifts the later characters left, so the string is searched again after
			' every cut.
			Do While iCharPos > 0
				sName = Mid(sName, 1, iCharPos - 1) & Mid(sName, iCharPos + 1)
				iCharPos = InStr(sName, "/")
			Loop
			
			' "\" is allowed in folder (directory names), but not allowed in filenames
			iCharPos = InStr(sName, "\")
			Do While iCharPos > 0
				sName = Mid(sName, 1, iCharPos - 1) & Mid(sName, iCharPos + 1)
				iCharPos = InStr(sName, "\")
			Loop
			
			' ":" not allowed in folder or filenames
			iCharPos = InStr(sName, ":")
			Do While iCharPos > 0
				sName = Mid(sName, 1, iCharPos - 1) & Mid(sName, iCharPos + 1)
				iCharPos = InStr(sName, ":")
			Loop
			
			' "*" not allowed in folder or filenames
			iCharPos = InStr(sName, "*")
			Do While iCharPos > 0
				sName = Mid(sName, 1, iCharPos - 1) & Mid(sName, iCharPos + 1)
				iCharPos = InStr(sName, "*")
			Loop
			
			'  "?" not allowed in folder or filenames
			iCharPos = InStr(sName, "?")
			Do While iCharPos > 0
				sName = Mid(sName, 1, iCharPos - 1) & Mid(sName, iCharPos + 1)
				iCharPos = InStr(sName, "?")
			Loop
			
			' "<" not allowed in folder or filenames
			iCharPos = InStr(sName, "<")
			Do While iCharPos > 0
				sName = Mid(sName, 1, iCharPos - 1) & Mid(sName, iCharPos + 1)
				iCharPos = InStr(sName, "<")
			Loop
			
			' ">" not allowed in folder or filenames
			iCharPos = InStr(sName, ">")
			Do While iCharPos > 0
				sName = Mid(sName, 1, iCharPos - 1) & Mid(sName, iCharPos + 1)
				iCharPos = InStr(sName, ">")
			Loop
			
			' "|" not allowed in folder or filenames
			iCharPos = InStr(sName, "|")
			Do While iCharPos > 0
				sName = Mid(sName, 1, iCharPos - 1) & Mid(sName, iCharPos + 1)
				iCharPos = InStr(sName, "|")
			Loop
			
		Catch oEx As Exception
		Finally
			' Because the trim is in Finally, whatever was cleaned so far is returned even if a
			' step throws.
			CleanInvalidFilename = sName.Trim
		End Try
	End Function
	'=============================================================================
	'Purpose....: Assures that the path string has onlly backslashes and none
	'             of the doubles
	'Incoming...: A string, typically C:\a\b\
	'Return.....: A cleaned string
	'=============================================================================
	Friend Function CorrectPathSlashes(ByVal sInput As String) As String
		On Error Resume Next
		sInput = sInput.Trim
		sInput = Replace(sInput, "/", "\")
		
		' One Replace turns "\\\\" into "\\", so this repeats until no pair remains. A leading
		' "\\" pair also collapses to a single backslash.
		Do While InStr(sInput, "\\") > 0
			sInput = Replace(sInput, "\\", "\")
		Loop
		
		CorrectPathSlashes = sInput
	End Function
	'=============================================================================
	'Purpose....: Determine if a string has a character that can't be used
	'             in a file path
	'Incoming...: A string to test
	'Return.....: If it contains an invalid character, then TRUE; else, FALSE
	'=============================================================================
	Friend Function ContainsInvalidPathChar(ByVal sInput As String) As Boolean
		On Error Resume Next
		Dim caChars() As Char = System.IO.Path.GetInvalidPathChars
		Dim i As Integer
		
		For i = 0 To caChars.Length - 1
			If InStr(sInput, caChars(i).ToString) > 0 Then
				' The result stays False unless a character from GetInvalidPathChars is found.
				ContainsInvalidPathChar = True
				Exit Function
			End If
		Next 
		
	End Function

	'=============================================================================
	'Purpose....: Open the given file according to its dotext file association in the registry
	'Incoming...: Default path to use if sCommandLine does not have an absolute path specified,
	'             a valid filename that includes the path,
	'             and how the window should appear when it is shown
	'Return.....: True if no error, else False
	'=============================================================================
	Friend Function OpenFile(ByVal hwnd As Integer, ByVal sFullPath As String, Optional ByVal sParameters As String = "", Optional ByVal sDefPath As String = "C:\", Optional ByVal iWinMode As Integer = SW_NORMAL, Optional ByVal bDisplayErrors As Boolean = True) As Boolean
		On Error GoTo LocErr
		Dim lReturn As Long
		lReturn = WinExecute(hwnd, "open", sFullPath, sParameters, sDefPath, iWinMode, bDisplayErrors)
		' Results of 32 and below are treated as failure. Errors raised by the call itself jump to
		' LocErr and also give False.
		If lReturn <= 32 Then
			OpenFile = False
		Else
			OpenFile = True
		End If
		Exit Function
LocErr: 
		OpenFile = False
	End Function
	
	'=============================================================================
	'Purpose....: For a given folder path, open the folder according to winexplorer file association in the registry
	'Incoming...: Default path to use if given a command but no other path,
	'             a valid filename that includes the path,
	'             and how the window should appear when it is shown
	'Return.....:
	'=============================================================================
	Friend Sub OpenFolder(ByVal sFolderPath As String)
		On Error Resume Next
		' Missing folders are skipped silently. An existing folder is opened through the shell, and
		' any error it gives is ignored.
		If System.IO.Directory.Exists(sFolderPath) Then
			WinExecute(0, "open", sFolderPath, "", sFolderPath, SW_NORMAL, False)
		End If
	End Sub
	
	'=============================================================================
	'Purpose....: Open the given file according to its registered associated application
	'Incoming...: Default path to use if sCommandLine does not have an absolute path specified,
	'             a valid filename that includes the path, and how the window
	'             should appear when it is shown
	'Return.....: -1 if error, ShellExecute result otherwise
	'=============================================================================
	Friend Function LaunchWebBrowser(ByVal hwnd As Integer, ByVal sUrl As String, Optional ByVal iWinMode As Integer = SW_NORMAL) As Long
		Dim lReturn As Long

		On Error GoTo LocErr
		If IsWebAddress(sUrl) = False Then sUrl = "http://" & sUrl
		' Errors are not shown here and the raw ShellExecute result is returned, so callers must
		' test for values below 32 themselves. -1 means the call itself raised an error.
		lReturn = WinExecute(hwnd, "open", sUrl, "", "", iWinMode, False)
		LaunchWebBrowser = lReturn
		Exit Function
LocErr: 
		lReturn = -1
		MsgBox("An error occurred while opening your web browser:   " & ControlChars.NewLine & "Description: " & Err.Description, MsgBoxStyle.Exclamation, "Problem Starting Web Browser")
		LaunchWebBrowser = lReturn
		
	End Function
	'=============================================================================
	'Purpose....: Determine if the incoming string is an internet address - http FTP hush etc)
	'Incoming...: A string, typically a filename, but any value will work
	'Return.....: A boolean indicating whether the given string is likely a web address or not
	'=============================================================================
	Friend Function IsWebAddress(ByRef sUrl As String) As Boolean
		Try
			' Because sUrl is ByRef, the trimmed value is written back to the caller's variable.
			' Nothing throws here and is reported as False.
			sUrl = sUrl.Trim
			' This is checked first so that Asc never receives an empty string.
			If sUrl = "" Then
				IsWebAddress = False
			ElseIf Not (Asc(Mid(sUrl.ToUpper, 1, 1)) >= Asc("A") And Asc(Mid(sUrl.ToUpper, 1, 1)) <= Asc("Z")) Then 
				IsWebAddress = False
			ElseIf Not (InStr(1, sUrl.ToUpper.Trim, "HTTP://") = 0) Or Not (InStr(1, sUrl.ToUpper.Trim, "HTTPS://") = 0) Or Not (InStr(1, sUrl.ToUpper.Trim, "WWW.") = 0) Or Not (InStr(1, sUrl.ToUpper.Trim, "FTP://") = 0) Or Not (InStr(1, sUrl.ToUpper.Trim, "MAILTO:") = 0) Then 
				IsWebAddress = True
			Else
				IsWebAddress = False
			End If
		Catch oex As Exception
			IsWebAddress = False
		End Try
	End Function
	'=============================================================================
	'...................................PRIVATE.......................................
	'=============================================================================
	
	'=============================================================================
	'Purpose....: Actual window execution function
	'Incoming...: Path to use if sCommandLine does not have an absolute
	'             valid filename, and how the window should appear when it is shown
	'Return.....: ShellExecute result (32 or less as error)
	'=============================================================================
	Private Function WinExecute(ByVal hwnd As Integer, ByVal sCmd As String, ByVal sCommandLine As String, Optional ByVal sParameters As String = "", Optional ByVal sDefPath As String = "C:\", Optional ByVal iWinMode As Integer = SW_NORMAL, Optional ByVal bDisplayErrors As Boolean = True) As Long
		
		Dim lReturn As Long
		On Error Resume Next
		
		' Under On Error Resume Next, lReturn stays 0 if the call itself fails. That reads as
		' ERROR_OUT_OF_RESOURCES.
		lReturn = ShellExecute(hwnd, sCmd, sCommandLine, sParameters, sDefPath, iWinMode)
		' When bDisplayErrors is False nothing is shown and the caller decides.
		' SE_ERR_ASSOCINCOMPLETE has no case of its own and falls to the unknown-error message.
		If lReturn <= 32 And bDisplayErrors Then
			Select Case lReturn
				Case ERROR_OUT_OF_RESOURCES
					MsgBox("Out of System Resources: ", MsgBoxStyle.Exclamation, "File Execution Error")
				Case ERROR_FILE_NOT_FOUND
					MsgBox("File Not Found: " & sCommandLine, MsgBoxStyle.Exclamation, "File Execution Error")
				Case ERROR_PATH_NOT_FOUND
					MsgBox("Path Not Found: " & sDefPath, MsgBoxStyle.Exclamation, "File Execution Error")
				Case ERROR_BAD_FORMAT
					MsgBox("Bad Executable File: " & sCommandLine, MsgBoxStyle.Exclamation, "File Execution Error")
				Case SE_ERR_ACCESSDENIED
					MsgBox("Access to File Denied: " & sCommandLine, MsgBoxStyle.Exclamation, "File Execution Error")
				Case SE_ERR_OOM
					MsgBox("Out of Memory Error: " & sCommandLine, MsgBoxStyle.Exclamation, "File Execution Error")
				Case SE_ERR_NOASSOC
					MsgBox("No Application Associated with Given File Extension: " & sCommandLine, MsgBoxStyle.Exclamation, "File Execution Error")
				Case Else
					MsgBox("Shell Execute - Unknown Error: " & CStr(lReturn), MsgBoxStyle.Exclamation, "File Execution Error")
			End Select
		End If
		WinExecute = lReturn
	End Function

	'=============================================================================
	'Purpose....: tests if a file is already open and unavailable
	'Incoming...: APN filename
	'Return.....: True if open, false if not
	'=============================================================================
	Friend Function IsFileAlreadyOpen(ByVal Filename As String) As Boolean
		' Close runs only after a successful open, so the test itself does not leave the file
		' held.
		On Error Resume Next
		'Opens a file
		Dim fin As Integer = -1
		Dim LastError As Integer = 0
		'Takes the open routine to test if it is available to open
		fin = Open(Filename, 16 + 0)
		'If there was an error...
		If fin = -1 Then
			'See what it was
			LastError = Err.LastDllError
		Else
			'It opened so close it
			Close(fin)
		End If
		'If last error was a sharing violatio then the file is in use
		If fin = -1 And LastError = 32 Then
			' Only a failed open with error 32 reports the file as in use. Any other failure, such
			' as a missing file, returns False.
			IsFileAlreadyOpen = True
		Else
			IsFileAlreadyOpen = False
		End If
	End Function
End Module
