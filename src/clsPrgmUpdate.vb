Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal


''' <summary>
''' Reads a version text file from the web, compares it with the running version and reports the
''' result in message boxes.
''' </summary>
Friend Class clsPrgmUpdate
	' ********************************************************************************
	' Purpose:  Check for program update online
	' ********************************************************************************
	' DESCRIPTION:
	' Used to read a small program update parameters file located on the
	'   program's web site.
	'   The file has up to three lines: the latest version number of the
	'   program (for example "5.2.1"), the download URL and update notes.
	' ********************************************************************************

	Private Const FLAG_ICC_FORCE_CONNECTION As Integer = &H1

	''' <summary>
	''' Returns nonzero when a connection to the given URL can be made. The force flag makes it
	''' attempt one.
	''' </summary>
	Private Declare Function InternetCheckConnection Lib "wininet.dll" Alias "InternetCheckConnectionA" (ByVal lpszUrl As String, ByVal dwFlags As Integer, ByVal dwReserved As Integer) As Integer

	''' <summary>
	''' Returns True only when a newer version and a download URL were both found, whether or not
	''' the user chose to download. bProgShouldClose is set only when the user agrees to open the
	''' download page, so the caller decides whether to exit.
	''' </summary>
	Friend Function CheckForProgramUpdates(ByRef bShowPOSITIVEMsgboxes As Boolean, ByRef bShowNEGATIVEMsgboxes As Boolean, ByRef sAppName As String, ByRef sURLToVersionTextFile As String, ByRef sAppWebpage As String, ByRef iWinHandle As Integer, ByRef iCurrAppMajor As Integer, ByRef iCurrAppMinor As Integer, ByRef iCurrAppRev As Integer, ByRef bProgShouldClose As Boolean) As Boolean
		'
		' Dependencies: modFileIOUtils.LaunchWebBrowser,  ReadWebFile
		''---------------------------------------------
		' Notes
		'   The version text file has up to three lines: the latest version number
		'   of the program, the download URL and update notes.
		'#####################################
		On Error GoTo UpdateCheckError

		Dim sMsg As String
		Dim MbResult As MsgBoxResult

		Dim sProgUpdateArr() As String
		Dim sProgUpdatesData As String

		' Parsed labeling program update data as pulled from web...
		Dim sLatestProgVersion As String
		Dim sProgVersionUpdateURL As String
		Dim sProgVersionUpdateNotes As String

		sLatestProgVersion = ""
		sProgVersionUpdateURL = ""
		sProgVersionUpdateNotes = ""

		bProgShouldClose = False

		' set return result to DIDN'T perform a upgrade...
		CheckForProgramUpdates = False

		' Reachability is tested against sAppWebpage, not the version file URL. When it is
		' unreachable the function returns False with no message.
		If IsInternetReachable(sAppWebpage) Then
			' Download failures come back as an empty string and do not jump to the error label.
			sProgUpdatesData = ReadWebFile(sURLToVersionTextFile)
			ReDim sProgUpdateArr(0)
			' The limit of 3 keeps any further line breaks inside the notes element, so multi-line
			' notes stay whole.
			sProgUpdateArr = Split(sProgUpdatesData, vbCrLf, 3)
			If UBound(sProgUpdateArr) = -1 Then
				GoTo UpdateCheckError
			Else
				If UBound(sProgUpdateArr) = 0 Then
					sLatestProgVersion = sProgUpdateArr(0)
				ElseIf UBound(sProgUpdateArr) = 1 Then
					sLatestProgVersion = sProgUpdateArr(0)
					sProgVersionUpdateURL = sProgUpdateArr(1)
				ElseIf UBound(sProgUpdateArr) = 2 Then
					' Trimming happens only here. In the one- and two-part cases the values are
					' used as read.
					sLatestProgVersion = sProgUpdateArr(0).Trim
					sProgVersionUpdateURL = sProgUpdateArr(1).Trim
					sProgVersionUpdateNotes = sProgUpdateArr(2).Trim
				End If

				' With an empty first line nothing is shown and the result stays False.
				If sLatestProgVersion <> "" Then
					' The running version is rebuilt as "major.minor.rev", so 5, 2, 1 gives
					' "5.2.1". The downloaded string is the candidate newer version.
					If ProgVersionIsUpgraded(CStr(iCurrAppMajor) & "." & CStr(iCurrAppMinor) & "." & CStr(iCurrAppRev), sLatestProgVersion) Then
						' New version of app available!
						If sProgVersionUpdateURL <> "" Then
							CheckForProgramUpdates = True
							If bShowPOSITIVEMsgboxes Then
								' IIf returns Object, hence ToString. The notes and their blank
								' line are left out when there are no notes.
								sMsg = "A new version of " & sAppName & " is available!" & vbCrLf & vbCrLf & "You are running version " & CStr(iCurrAppMajor) & "." & CStr(iCurrAppMinor) & "." & CStr(iCurrAppRev) & vbCrLf & "The latest version is " & sLatestProgVersion & vbCrLf & vbCrLf & IIf(sProgVersionUpdateNotes = "", "", sProgVersionUpdateNotes & vbCrLf & vbCrLf).ToString() & "Would you like to download the latest version now?   "
								MbResult = MsgBox(sMsg, vbYesNo + vbQuestion, "New Version Of " & sAppName & " Available!")
								If MbResult = MsgBoxResult.Yes Then
									LaunchWebBrowser(iWinHandle, sProgVersionUpdateURL, AppWinStyle.NormalFocus)
									bProgShouldClose = True
								Else
									' Msgbox answer was no...do I want to give them information on the app?
									If bShowNEGATIVEMsgboxes Then
										sMsg = "No " & sAppName & " update will be downloaded.   " & vbCrLf & _
												"You can always visit " & sAppWebpage & " for all " & sAppName & " program information.   "
										MsgBox(sMsg, MsgBoxStyle.Information, "Visit The " & sAppName & " Website For More Information")
									End If
								End If
							End If
						ElseIf bShowPOSITIVEMsgboxes Then
							' Without a download URL the user is only pointed to the website, and
							' the result stays False.
							sMsg = "A new version of " & sAppName & " is available!" & vbCrLf & vbCrLf & _
									  "You are running version " & CStr(iCurrAppMajor) & "." & CStr(iCurrAppMinor) & "." & CStr(iCurrAppRev) & vbCrLf & _
									  "The latest version is " & sLatestProgVersion & vbCrLf & vbCrLf & _
									  "Please visit " & sAppWebpage & " to download the latest " & sAppName & " update   "
							MsgBox(sMsg, vbInformation, "New Version Of " & sAppName & " Available!")
						End If
					Else
						If bShowNEGATIVEMsgboxes Then
							sMsg = "You are currently running the latest version of " & sAppName & ".  No program update is available at this time.   " & vbCrLf & _
							"Please visit " & sAppWebpage & " for more information.    "
							MsgBox(sMsg, vbInformation, "No " & sAppName & " Update Available")
						End If
					End If
				End If
			End If  ' check for program update...
		End If
		Exit Function

UpdateCheckError:
		' Reached through On Error from any runtime error above. Shown if either message flag is
		' set.
		If bShowNEGATIVEMsgboxes Or bShowPOSITIVEMsgboxes Then
			sMsg = "The latest " & sAppName & " program version could not be read from the Internet.  " & vbCrLf & _
					"Make sure that you are connected to the Internet and try again.  " & vbCrLf & vbCrLf & _
					"All information about the latest version of " & sAppName & " is available at: " & vbCrLf & sAppWebpage
			MsgBox(sMsg, vbInformation, "Can't Access " & sAppName & " Website")
		End If
		CheckForProgramUpdates = False

	End Function

	Private Function IsInternetReachable(ByRef sURL As String) As Boolean
		Try

			If InternetCheckConnection(sURL, FLAG_ICC_FORCE_CONNECTION, 0) <> 0 Then
				IsInternetReachable = True
			Else
				IsInternetReachable = False
			End If

		Catch ex As Exception
			IsInternetReachable = False

		End Try

	End Function

	''' <summary>
	''' Returns True only when sCurrVer is newer than sPastVer. Major, then minor, then remainder
	''' are compared as numbers, so "5.10" is newer than "5.9". A later part is compared only if
	''' both strings have it, so "5.2" against "5.2.1" gives False. A part too large for Long ends
	''' at the error label and gives False.
	''' </summary>
	Friend Function ProgVersionIsUpgraded(ByRef sPastVer As String, ByRef sCurrVer As String) As Boolean
		' NOTE: sPastVer is the current version of the software which is being compared
		'    to the sCurrVer which is the version which is is SUPPOSED to be the current version.
		'--------------------------------------------
		'  Compares current program version with past version
		'     version should be a string of format "5.2.4"
		'   Returns FALSE if either version uses illegal format
		'--------------------------------------------
		'   USED in clsPrgmUpdate.vb, CheckForProgramUpdates()
		'#########################################

		On Error GoTo exits

		Dim iNextSeparator As Integer
		Dim iMinorSeparator As Integer
		Dim iRemainderSeparator As Integer

		Dim ip_Major_PastVer As String
		Dim ip_Minor_PastVer As String
		Dim ip_Remainder_PastVer As String

		ProgVersionIsUpgraded = False   ' initialize

		' Initialize variable...
		iNextSeparator = 0
		iMinorSeparator = 0
		iRemainderSeparator = 0
		ip_Major_PastVer = ""
		ip_Minor_PastVer = ""
		ip_Remainder_PastVer = ""

		Dim ip_Major_CurrVer As String
		Dim ip_Minor_CurrVer As String
		Dim ip_Remainder_CurrVer As String

		ip_Major_CurrVer = ""
		ip_Minor_CurrVer = ""
		ip_Remainder_CurrVer = ""

		' If same, just exit after initializing return variable
		If sPastVer = sCurrVer Then
			Exit Function
		End If

		' if sPastVer or sCurrVer are NOT numbers with or without a decimal, just exit
		'   after initializing return variable
		If Not IsNumeric(Replace(sPastVer, ".", "")) Or Not IsNumeric(Replace(sCurrVer, ".", "")) Then
			' Dots are removed before the check, so "5.2.1" tests as "521". A part with letters,
			' such as "5.2b", gives False.
			Exit Function
		End If

		''''''''''''''''''''''''''''''''
		' Now get Past Version...
		'  Find first separator (".")
		iNextSeparator = InStr(1, sPastVer, ".")
		If iNextSeparator > 0 Then
			'  GET MAJOR VERSION
			ip_Major_PastVer = Mid(sPastVer, 1, iNextSeparator - 1)

			' Split by first separator (".") find next one
			iMinorSeparator = InStr(iNextSeparator + 1, sPastVer, ".")
			If iMinorSeparator > 0 Then
				' Found minor version number
				ip_Minor_PastVer = Mid(sPastVer, iNextSeparator + 1, iMinorSeparator - iNextSeparator - 1)
				iRemainderSeparator = InStr(iMinorSeparator + 1, sPastVer, ".")
				If iRemainderSeparator > 0 Then
					' Found remainder version number
					ip_Remainder_PastVer = Mid(sPastVer, iMinorSeparator + 1, iRemainderSeparator - iMinorSeparator - 1)
				Else
					' Didn't find another separator, must be remainder so get rest of string
					ip_Remainder_PastVer = Mid(sPastVer, iMinorSeparator + 1)
				End If
			Else
				' Didn't find another separator, must be minor so get rest of string as minor
				ip_Minor_PastVer = Mid(sPastVer, iNextSeparator + 1)
			End If

		Else
			' Didn't find any separator, MUST BE IF A VERSION NUM OTHERWISE RETURN NOTHING
			If IsNumeric(sPastVer) Then ' if we're here... it's the major version
				ip_Major_PastVer = sPastVer
			Else
				Return False
			End If
		End If
		''''''''''''''''''''''END GET PAST VERSION'''''''''''''''''''''''''''''''''''

		'''''''''''''''''''''BEGIN GET CURRENT VERSION'''''''''''''''''''''''''''''''''''
		' Get component parts for current version

		'  Find first separator (".")
		iNextSeparator = InStr(1, sCurrVer, ".")

		If iNextSeparator > 0 Then
			'  GET MAJOR VERSION
			ip_Major_CurrVer = Mid(sCurrVer, 1, iNextSeparator - 1)

			' Split by first separator (".") find next one
			iMinorSeparator = InStr(iNextSeparator + 1, sCurrVer, ".")
			If iMinorSeparator > 0 Then
				' Found minor version number
				ip_Minor_CurrVer = Mid(sCurrVer, iNextSeparator + 1, iMinorSeparator - iNextSeparator - 1)
				iRemainderSeparator = InStr(iMinorSeparator + 1, sCurrVer, ".")
				If iRemainderSeparator > 0 Then
					' Found remainder version number
					ip_Remainder_CurrVer = Mid(sCurrVer, iMinorSeparator + 1, iRemainderSeparator - iMinorSeparator - 1)
				Else
					' Didn't find another separator, must be remainder so get rest of string
					ip_Remainder_CurrVer = Mid(sCurrVer, iMinorSeparator + 1)
				End If
			Else
				' Didn't find another separator, must be minor so get rest of string as minor
				ip_Minor_CurrVer = Mid(sCurrVer, iNextSeparator + 1)
			End If
		Else
			' Didn't find any separator, MUST BE IF A VERSION NUM OTHERWISE RETURN NOTHING
			If IsNumeric(sCurrVer) Then
				ip_Major_CurrVer = sCurrVer
			Else
				Return False
			End If
		End If
		'''''''''''''''''''END GET CURRENT VERSION'''''''''''''''''''''''''''''''''''''''''

		' Make sure we got components
		If Not (ip_Major_PastVer = "" Or ip_Major_CurrVer = "") Then
			' Compare only
			If CLng(ip_Major_CurrVer) > CLng(ip_Major_PastVer) Then
				Return True
			ElseIf CLng(ip_Major_CurrVer) < CLng(ip_Major_PastVer) Then
				Return False
			Else
				If Not (ip_Minor_PastVer = "" Or ip_Minor_CurrVer = "") Then
					' Compare only
					If CLng(ip_Minor_CurrVer) > CLng(ip_Minor_PastVer) Then
						Return True
					ElseIf CLng(ip_Minor_CurrVer) < CLng(ip_Minor_PastVer) Then
						Return False
					Else
						' Equal remainders, or a remainder missing on either side, fall through to
						' False.
						If Not (ip_Remainder_PastVer = "" Or ip_Remainder_CurrVer = "") Then
							'  Compare only
							If CLng(ip_Remainder_CurrVer) > CLng(ip_Remainder_PastVer) Then
								Return True
							End If
						End If
					End If
				End If
			End If
		End If

		Exit Function

exits:
		Return False

	End Function

	''' <summary>
	''' Returns the whole downloaded text. It returns an empty string when sUrl does not look like a
	''' web address or the download throws.
	''' </summary>
	Private Function ReadWebFile(ByRef sUrl As String) As String
		Dim sFileText As String

		sFileText = ""

		Try
			If IsWebAddress(sUrl) Then
				Using client As New System.Net.WebClient()
					sFileText = client.DownloadString(sUrl)
				End Using
			End If
		Catch ex As Exception
			' An unreadable file gives an empty string
		End Try

		ReadWebFile = sFileText

	End Function

	Private Function IsWebAddress(ByRef sUrl As String) As Boolean
		'################################################
		' PURPOSE:     Tests whether proposed source location is
		'                 a Windows file path or a URL address
		'################################################
		Try
			If InStr(1, sUrl.ToUpper.Trim, "HTTP://") = 0 And _
			   InStr(1, sUrl.ToUpper.Trim, "HTTPS://") = 0 And _
			   InStr(1, sUrl.ToUpper.Trim, "WWW.") = 0 And _
			   InStr(1, sUrl.ToUpper.Trim, "FTP://") = 0 And _
			   InStr(1, sUrl.ToUpper.Trim, "MAILTO:") = 0 Then
				Return False
			Else
				Return True
			End If
		Catch ex As Exception
			Return False
		End Try

	End Function

End Class
