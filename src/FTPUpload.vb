''' <summary>
''' Uploads a local file to a fixed FTP folder and reports the outcome to the caller and the user.
''' The remote name comes from the file's last path segment, or from the whole path made flat when
''' name conversion is on, with the caller's prefix and suffix around it. Failures set pOutReason,
''' show a message box and return False.
''' </summary>
Module FTPUpload

    Public Function FTPUploadFile(pFFn As String, Optional pPrefix As String = "",
                                   Optional pSuffix As String = "",
                                   Optional pConvertName As Boolean = False,
                                   Optional ByRef pOutReason As String = "") As Boolean
        '*/FTP Upload Log file 
        ' pConvertName = for logfiles, replace : with _ as : is an invalid character,
        '                save file as short name + suffix 200 max
        Dim ShortN As String = ""
        ' Cleared first so that a successful upload leaves the reason empty.
        pOutReason = ""
        Dim FilenameOnly As String = ""
        Dim PathBits() As String
        Dim PBC As Integer
        PathBits = Split(pFFn, "\")
        PBC = PathBits.Length
        Try
            If PBC < 1 Then
                pOutReason = "File name missing "
                Return False
            End If

            ' A missing file is reported both in pOutReason and in a message box, and no
            ' connection is attempted.
            If Not My.Computer.FileSystem.FileExists(pFFn) Then
                pOutReason = "File not found for FTP Upload " & pFFn
                MsgBox(pOutReason)
                Return False
            End If

            ' Drops one leading underscore, so "C:\logs\_run.txt" becomes "run.txt".
            If PathBits.Last().StartsWith("_") Then
                FilenameOnly = Mid(PathBits.Last(), 2)
            Else
                FilenameOnly = PathBits.Last()
            End If

            ShortN = FilenameOnly
            Dim PPW As String = "<ftp-password>"
            Dim USERNAME As String = "TroubleShooting"
            If pConvertName Then
                ' Flattens the full path into one name, so "C:\logs\a.txt" becomes
                ' "C__logs_a.txt"; a result longer than 200 characters falls back to the short
                ' name.
                ShortN = pFFn.Replace(":", "_").Replace("\", "_") ' FIX: Set shd be valid file name
                If ShortN.Length > 200 Then
                    ShortN = FilenameOnly
                End If
            End If

            Dim URIF As String = "ftp://lorvetor.example/FTP/TroubleShooting/" & pPrefix & ShortN & pSuffix

            Dim request As System.Net.FtpWebRequest = System.Net.WebRequest.Create(URIF)
            request.Method = System.Net.WebRequestMethods.Ftp.UploadFile

            'Sets the timeout for longer operations, like FTP and HTTP
            request.Timeout = 500000

            'Specify the credentials of the FTP server
            request.Credentials = New System.Net.NetworkCredential(USERNAME, PPW)
            ' The whole file is read into memory before the request stream is opened.
            Dim fileBytes As Byte() = System.IO.File.ReadAllBytes(pFFn)
            Dim fileStream As System.IO.Stream
            Try
                ' Opening the request stream makes the connection. If it fails, Exit Function
                ' returns the Boolean default, False.
                fileStream = request.GetRequestStream()
            Catch ex As Exception
                pOutReason = "FTP upload failed (" & ex.Message & ")." & vbCrLf & "Please use another method to send the file below to support@lorvetor.example " & vbCrLf & pFFn
                MsgBox(pOutReason)
                Exit Function
            End Try
            Try
                ' Closing the stream in Finally ends the upload, which has to happen before
                ' GetResponse reads the server's status.
                fileStream.Write(fileBytes, 0, fileBytes.Length)
            Finally
                fileStream.Close()
            End Try
            Dim ftpResponse As System.Net.FtpWebResponse = request.GetResponse()
            MsgBox("Upload File Complete for file=" & FilenameOnly & vbCrLf & "status=" & ftpResponse.StatusDescription())
            ftpResponse.Close()
            ftpResponse.Dispose()
            Return True
        Catch ex As Exception
            Ern = Err().Number
            Erd = ex.Message

            ' Err().Number here reflects the caught exception.
            pOutReason = "FTP UPload Err=" & Err().Number & " " & ex.Message
            If ex.InnerException IsNot Nothing Then
                pOutReason = pOutReason & " " & ex.InnerException.Message
            End If

            ' Breaks into the debugger only when MyTesting is True.
            If MyTesting Then
                Stop
            End If
            MsgBox(pOutReason)
        End Try
    End Function
End Module
