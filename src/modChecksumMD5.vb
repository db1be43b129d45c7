Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Module modChecksumMD5
    Friend Function ChecksumMD5(ByVal sFilePathAndName As String) As String
        Dim oFileStream As FileStream = Nothing
        Dim bIsStreamOpen As Boolean
        Try
            'clean up the string - remove double back slashes
            Do While InStr(2, sFilePathAndName, "\\", CompareMethod.Text) > 0
                ' Replace with start 2 drops the first character, so Mid puts it back.
                sFilePathAndName = Mid(sFilePathAndName, 1, 1) & Replace(sFilePathAndName, "\\", "\", 2, , CompareMethod.Binary)
            Loop

            ' A missing file returns "", the same result as a failed read.
            If File.Exists(sFilePathAndName) = False Then Return ""

            ' Declare needed variables
            Dim oChkSumProvider As New MD5CryptoServiceProvider()
            'Open file for reading
            oFileStream = New FileStream(sFilePathAndName, FileMode.Open, FileAccess.Read, FileShare.Read, 8192)
            ' Tracks whether the Catch block still has to close the stream.
            bIsStreamOpen = True
            ' Compute the hash of the fileStream
            oChkSumProvider.ComputeHash(oFileStream)
            ' Close the file stream
            oFileStream.Close()
            bIsStreamOpen = False
            ' Read the hash value from the Hash property.
            Dim MDArray As Byte() = oChkSumProvider.Hash
            ' Write value to a string
            Dim objSBuilder As New StringBuilder()
            Dim i As Byte
            For Each i In MDArray
                ' X2 gives two uppercase hex digits per byte, so the 16-byte MD5 becomes 32
                ' characters.
                objSBuilder.Append(String.Format("{0:X2}", i))
            Next
            ' Return a Hash string to the function calling module
            Return objSBuilder.ToString()
        Catch Excp As Exception
            ' Any failure, such as a locked or unreadable file, returns "".
            ChecksumMD5 = ""
            Try
                If oFileStream IsNot Nothing Then
                    If bIsStreamOpen = True Then
                        oFileStream.Close()
                    End If
                End If
            Catch
            End Try
        End Try
    End Function
End Module
