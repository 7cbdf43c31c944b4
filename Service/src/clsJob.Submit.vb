' Submits one search job to the search server, either by HTTP POST or by feeding a local CGI
' program on standard input. SubmitSearch checks that there is data and sizes the request body,
' asks client.pl for a task id and action string, and then calls Head2Post or ExecMascot. Both
' routes write the same body: the strMime header, then the peak list file or the inline content,
' then a closing boundary, all as UTF-8 without a byte order mark. Head2Post sends a HEAD request
' before the POST, and both requests get proxy and login settings from setCredentials through the
' shared m_request field.
Imports System.IO
Imports System.ServiceProcess
Imports System.Net
Imports MascotDataAccess
Imports System.Threading
Imports MascotLib

Partial Friend Class clsJob

    Protected Sub SubmitSearch()
        Dim pair() As String
        Dim line_break As String
        Dim ServerMessage As String
        Dim i As Short
        Dim action_string As String = ""
        Dim reply_lines() As String
        Dim keyword As String
        Dim keyvalue As String
        Dim bNoData As Boolean = True

        Console.WriteLine("" & Now & " " & uID & " Enter SubmitSearch")

        ' bNoData stays True unless there is inline content or a non-empty file at
        ' upload_path.
        If upload_content = "" Then
            If (File.Exists(upload_path)) Then
                If (New FileInfo(upload_path).Length > 0) Then bNoData = False
            End If
        Else
            bNoData = False
        End If

        If strMime = "" Or bNoData Then
            Dim msg As String = "(MDS1158) No data to upload"
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, msg, t_CurrentResult)
            ' Every failure path that pauses the job clears my_job_searching and PleasePause
            ' before calling PauseTask, so the job is not left marked as searching.
            my_job_searching = False
            PleasePause = False
            PauseTask()
            Exit Sub
        End If

        Dim sMimeTail_enc As String = vbCrLf + "-----------------------------gc0p4Jq49782jU35Frq980--" & vbCrLf

        Dim utf8 As New System.Text.UTF8Encoding(False)

        Dim post_size As Decimal
        If upload_content = "" Then
            Try
                Dim peakListSize As Decimal = 0
                ' With detectEncoding True, a byte order mark in the file takes precedence over
                ' peak_list_encoding.
                Using readerPeakList As New StreamReader(upload_path, System.Text.Encoding.GetEncoding(peak_list_encoding), True, 4096)
                    Dim block(4096) As Char
                    Dim charsRead As Integer = readerPeakList.Read(block, 0, block.Length)
                    Do While charsRead > 0
                        ' Characters are counted as UTF-8 bytes because that is how Head2Post
                        ' writes them, so the total matches ContentLength; for example "aéb" is 3
                        ' characters but adds 4 bytes.
                        peakListSize = peakListSize + System.Text.Encoding.UTF8.GetBytes(block, 0, charsRead).Length
                        charsRead = readerPeakList.Read(block, 0, block.Length)
                    Loop
                End Using
                ' post_size is header bytes plus peak list bytes plus tail bytes, the exact length
                ' of the POST body.
                post_size = utf8.GetBytes(strMime).Length + peakListSize + utf8.GetBytes(sMimeTail_enc).Length

            Catch ex As Exception
                g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1194) " & ex.Message, t_CurrentResult)
                my_job_searching = False
                PleasePause = False
                PauseTask()
                Exit Sub
            End Try
        Else
            post_size = utf8.GetBytes(strMime).Length + utf8.GetBytes(upload_content).Length + utf8.GetBytes(sMimeTail_enc).Length
        End If

        ' client.pl replies with key=value lines that carry the task id, the action string or an
        ' error.
        If (GetHttpDocWithLogin(task_mascot_url, "client.pl?create_task_id", ServerMessage)) Then
            ' If any CRLF appears, the reply is split on CRLF, otherwise on bare LF.
            If InStr(ServerMessage, vbCrLf) Then
                line_break = vbCrLf
            Else
                line_break = vbLf
            End If

            reply_lines = Split(ServerMessage, line_break)
            If (IsArray(reply_lines)) Then
                For i = 0 To CShort(UBound(reply_lines))
                    If (InStr(reply_lines(i), "=") > 0) Then
                        ' The limit of 2 keeps any further '=' in the value, so "actionstring=a=b"
                        ' gives the value "a=b".
                        pair = Split(reply_lines(i), "=", 2)
                        If (IsArray(pair)) Then
                            keyword = pair(0)
                            If (UBound(pair) > 0) Then keyvalue = pair(1)
                        Else
                            keyword = reply_lines(i)
                        End If
                    Else
                        keyword = reply_lines(i)
                    End If
                    ' Keys are matched without regard to case, and unknown keys are ignored; the
                    ' two error keys log the message and return without pausing the job.
                    Select Case LCase(keyword)
                        Case "problem"
                            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1159) " & keyvalue, t_CurrentResult)
                            Exit Sub
                        Case "taskid"
                            t_CurrentFile.mascot_task_id = keyvalue
                            t_CurrentResult.mascot_task_id = keyvalue
                        Case "actionstring"
                            action_string = keyvalue
                        Case "searchcontrol-error"
                            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1160) Error return from ms-searchcontrol.exe: " & keyvalue, t_CurrentResult)
                            Exit Sub
                    End Select
                Next
            End If

            ' A task id that is missing, empty or "0" means no usable task was created.
            If String.IsNullOrEmpty(t_CurrentFile.mascot_task_id) OrElse t_CurrentFile.mascot_task_id = "0" Then
                g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1161) Invalid task ID from client.pl", t_CurrentResult)
                Exit Sub
            End If
            If action_string = "" Then
                g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1162) No action string from client.pl", t_CurrentResult)
                Exit Sub
            End If

            'Add the action string to command line - plus the header string, plus other control info
            Dim nextURI As String = ""
            Dim ExecPath As String = ""
            ' Only AutoDetect mode looks for a local executable; an empty path selects the HTTP
            ' route.
            If (command_line_mode = daemonCommandLineMode.AutoDetect) Then ExecPath = GetMascotExecutablePath(t_CurrentFile.mascot_task_id)

            If (ExecPath = "") Then
                If sessionID <> "" And MascotSecurityEnabled Then
                    ' In the URL, '+' separates the arguments passed to the action program, and
                    ' the session id is added only when security is on.
                    nextURI = task_mascot_url & action_string & helperArg & "+--taskID+" & t_CurrentFile.mascot_task_id + "+--sessionID+" + sessionID
                Else
                    nextURI = task_mascot_url & action_string & helperArg & "+--taskID+" & t_CurrentFile.mascot_task_id
                End If

                ' The batch flag is added only when the server version is at least 2.5 and
                ' use_batch_mode is 1.
                If AtLeastVersion(ServerVersion, "2.5") And (use_batch_mode = 1) Then
                    nextURI = nextURI & "+-batch"
                End If

                ' Any earlier response and request are released here, because Head2Post replaces
                ' m_request.
                If (Not (m_response Is Nothing)) Then
                    m_response.Close()
                    m_response = Nothing
                End If
                If (Not (m_request Is Nothing)) Then
                    m_request.Abort()
                    m_request = Nothing
                End If

                If Not Head2Post(nextURI, upload_path, sMimeTail_enc, post_size) Then
                    my_job_searching = False
                    PleasePause = False
                    PauseTask()
                    Exit Sub
                End If
                ' ------------------ Local execution via command line ----------------
            Else
                If sessionID <> "" And MascotSecurityEnabled Then
                    ' On the command line, arguments are separated by spaces, and the string
                    ' starts with the last character of helperArg.
                    nextURI = Right(helperArg, 1) + " --taskID " & t_CurrentFile.mascot_task_id + " --sessionID " + sessionID
                Else
                    nextURI = Right(helperArg, 1) + " --taskID " & t_CurrentFile.mascot_task_id
                End If
                If Not ExecMascot(ExecPath, action_string, nextURI, strMime, upload_path, upload_content, sMimeTail_enc) Then
                    my_job_searching = False
                    PleasePause = False
                    PauseTask()
                    Exit Sub
                End If
            End If

            ' Temporarily give higher priority to a task that has entered phase 1 of processing
            ' This is designed to prevent new tasks from taking the connection and timing them out
            temp_search_priority = CShort(search_priority * -1)

            my_job_searching = True
            t_CurrentResult.submitted = Now
            ' Left keeps at most 255 characters; a shorter title is stored unchanged.
            t_CurrentResult.result_comment = Left(my_search_title, 255)
            If ExecPath = "" Then
                g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Search submitted by HTTP", t_CurrentResult)
            Else
                g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Search submitted at command line", t_CurrentResult)
            End If
            t_CurrentFile.file_comment = Left(my_search_title, 255)
            Using c As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                ' If the database row cannot be updated, the method stops before the status for
                ' the import filter is reported.
                If Not TryToUpdateRow(New DaemonFileTable(c, uID), t_CurrentFile) Then Exit Sub
            End Using
            ' The status is written only when the rover file exists and the import filter matches
            ' that exact string.
            If File.Exists(rover_path) And import_filter = "Mascot Distiller" Then
                StatusInfo.TaskId = t_CurrentFile.mascot_task_id
                StatusInfo.Title = my_search_title
                StatusInfo.Server = task_mascot_url
                StatusInfo.StatusMsg = "Search submitted"
                ' The time is converted to UTC and formatted with the invariant culture, so the
                ' text does not depend on the machine's regional settings.
                StatusInfo.SubmittedAt = Now.ToUniversalTime.ToString("yyyy-MM-dd'T'HH:mm:ssZ", Globalization.CultureInfo.InvariantCulture)
                UpdateDistillerSearchStatus(StatusInfo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the action program from the cgi folder under LocalMascotDir and writes the full request
    ''' body to its standard input; it returns once the body is written and does not wait for the
    ''' program to exit.
    ''' </summary>
    Protected Function ExecMascot(ByVal LocalMascotDir As String, ByVal strAction As String, ByVal sArgs As String, _
   ByRef strMime As String, ByRef filePath As String, ByRef upload_content As String, ByRef sMimeTail As String) As Boolean
        'Create a shell process
        Dim SaveDirectoryName As String = My.Computer.FileSystem.CurrentDirectory
        ' CurrentDirectory is a process-wide setting, so the Finally block puts it back on every
        ' path, including failures.
        Try
            'Call Mascot passing the shell process and redirecting I/P
            My.Computer.FileSystem.CurrentDirectory = Path.Combine(LocalMascotDir, "cgi")
            Dim cgiDir As String = My.Computer.FileSystem.CurrentDirectory
            ' The trailing separator stops a sibling folder from passing the prefix test; for
            ' example, "cgi2\x.exe" does not start with "cgi\".
            Dim cgiRoot As String = cgiDir.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            ' GetFullPath resolves ".." segments, so an action such as "..\x.exe" ends up outside
            ' the cgi folder and is rejected.
            Dim actionPath As String = Path.GetFullPath(Path.Combine(cgiDir, strAction))
            If Not actionPath.StartsWith(cgiRoot, StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidOperationException("Action string does not name a program in " & cgiDir)
            End If
            Dim shellProcInfo As New ProcessStartInfo(actionPath)
            shellProcInfo.Arguments = sArgs
            shellProcInfo.CreateNoWindow = True
            ' Redirecting standard input requires UseShellExecute to be False.
            shellProcInfo.UseShellExecute = False
            shellProcInfo.RedirectStandardInput = True
            Dim shellProc As New Process()
            shellProc.StartInfo = shellProcInfo
            shellProc.Start()

            ' The body has the same layout and encoding as the HTTP POST, and closing the writer
            ' closes the program's input, which marks the end of the body.
            Using bodyWriter As New StreamWriter(shellProc.StandardInput.BaseStream, New System.Text.UTF8Encoding(False))
                bodyWriter.Write(strMime)
                If upload_content = "" Then
                    Using readerPeakList As New StreamReader(filePath, System.Text.Encoding.GetEncoding(peak_list_encoding), True, 4096)
                        Dim block(4096) As Char
                        Dim charsRead As Integer = readerPeakList.Read(block, 0, block.Length)
                        Do While charsRead > 0
                            bodyWriter.Write(block, 0, charsRead)
                            charsRead = readerPeakList.Read(block, 0, block.Length)
                        Loop
                    End Using
                Else
                    bodyWriter.Write(upload_content)
                End If
                bodyWriter.Write(sMimeTail)
                bodyWriter.Close()
            End Using
        Catch ex As Exception
            ' Any failure, including a failure to start the program, is logged here; the caller
            ' then pauses the job.
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1192) " & ex.Message, t_CurrentResult)
            Return False
        Finally
            My.Computer.FileSystem.CurrentDirectory = SaveDirectoryName
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sends a HEAD request so the connection completes authentication, then streams the body as a
    ''' POST of exactly cPostSize bytes to postUri.
    ''' </summary>
    Protected Function Head2Post(ByVal postUri As String, ByVal filePath As String, _
   ByRef sMimeTail As String, ByVal cPostSize As Decimal) As Boolean
        Dim authScheme As String
        Dim headResponse As WebResponse
        m_request = CType(WebRequest.Create(task_mascot_url & "client.pl?version"), HttpWebRequest)
        m_request.PreAuthenticate = True
        m_request.Method = "HEAD"
        ' InetTimeOut is in seconds, and these properties take milliseconds, so 60 becomes 60000.
        m_request.Timeout = InetTimeOut * 1000
        m_request.ReadWriteTimeout = InetTimeOut * 1000
        m_request.AllowWriteStreamBuffering = True
        m_request.AllowAutoRedirect = False
        m_request.UnsafeAuthenticatedConnectionSharing = True

        ' A minor protocol number of 0 selects HTTP/1.0; any other value selects HTTP/1.1.
        If InetProtocolMinor = 0 Then
            m_request.ProtocolVersion = HttpVersion.Version10
        Else
            m_request.ProtocolVersion = HttpVersion.Version11
        End If
        m_request.UserAgent = "Mascot Daemon Engine"
        m_request.ServicePoint.ConnectionLimit = 32
        ' With Expect100Continue off, the body is sent without waiting for an interim 100
        ' response.
        m_request.ServicePoint.Expect100Continue = False
        Call setCredentials()
        Try
            headResponse = m_request.GetResponse
            Console.WriteLine("Status from HEAD " & CType(headResponse, HttpWebResponse).StatusDescription)
            headResponse.Close()
        Catch ex As Exception
            ' Closing the error response frees its connection for the requests that follow.
            If TypeOf ex Is WebException AndAlso CType(ex, WebException).Response IsNot Nothing Then CType(ex, WebException).Response.Close()
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1100) " & ex.Message, t_CurrentResult)
            Return False
        End Try
        ' The Authorization header the client sent for the HEAD request is used to label the
        ' scheme the server negotiated, by prefix as shown.
        If IsNothing(m_request.Headers("Authorization")) Then
            authScheme = "None"
        ElseIf Left(m_request.Headers("Authorization"), 11) = "Negotiate Y" Then
            authScheme = "Kerberos"
        ElseIf Left(m_request.Headers("Authorization"), 11) = "Negotiate T" Then
            authScheme = "NTLM"
        ElseIf Left(m_request.Headers("Authorization"), 4) = "NTLM" Then
            authScheme = "NTLM"
        ElseIf Left(m_request.Headers("Authorization"), 5) = "Basic" Then
            authScheme = "Basic"
        Else
            authScheme = "Unknown"
        End If

        m_request = CType(WebRequest.Create(postUri), HttpWebRequest)
        m_request.PreAuthenticate = True
        m_request.Method = "POST"
        ' A value of -1 means no timeout, so a long upload is not cut off.
        m_request.Timeout = -1
        m_request.ReadWriteTimeout = -1
        ' NTLM keeps the body buffered so it can be sent again during its handshake; other schemes
        ' stream it unbuffered, which requires ContentLength to be set before writing.
        If authScheme = "NTLM" Then
            m_request.AllowWriteStreamBuffering = True
        Else
            m_request.AllowWriteStreamBuffering = False
        End If
        m_request.ContentType = strHeader
        m_request.AllowAutoRedirect = False
        m_request.UnsafeAuthenticatedConnectionSharing = True
        If InetProtocolMinor = 0 Then
            m_request.ProtocolVersion = HttpVersion.Version10
        Else
            m_request.ProtocolVersion = HttpVersion.Version11
        End If
        m_request.UserAgent = "Mascot Daemon Engine"
        m_request.ServicePoint.ConnectionLimit = 32
        m_request.ServicePoint.Expect100Continue = False
        Call setCredentials()
        ' ContentLength must equal the bytes actually written; SubmitSearch computed it with the
        ' same UTF-8 encoding without a byte order mark.
        m_request.ContentLength = Convert.ToInt64(cPostSize)
        Try
            ' UTF8Encoding(False) writes no byte order mark, which would add 3 bytes not counted
            ' in cPostSize.
            Using bodyWriter As New StreamWriter(m_request.GetRequestStream, New System.Text.UTF8Encoding(False))
                bodyWriter.Write(strMime)
                If upload_content = "" Then
                    Using readerPeakList As New StreamReader(filePath, System.Text.Encoding.GetEncoding(peak_list_encoding), True, 4096)
                        Dim block(4096) As Char
                        Dim charsRead As Integer = readerPeakList.Read(block, 0, block.Length)
                        Do While charsRead > 0
                            bodyWriter.Write(block, 0, charsRead)
                            charsRead = readerPeakList.Read(block, 0, block.Length)
                        Loop
                    End Using
                Else
                    bodyWriter.Write(upload_content)
                End If

                bodyWriter.Write(sMimeTail)
                bodyWriter.Close()
            End Using

            ' Only the NTLM route reads the response here and keeps it in m_response; errors from
            ' that read go to the console, and the method still returns True.
            If authScheme = "NTLM" Then
                Try
                    m_response = m_request.GetResponse
                    Console.WriteLine("Status from POST " & CType(m_response, HttpWebResponse).StatusDescription)
                Catch ex As Exception
                    If TypeOf ex Is WebException AndAlso CType(ex, WebException).Response IsNot Nothing Then CType(ex, WebException).Response.Close()
                    Console.WriteLine("Error from POST " & ex.Message)
                End Try
            End If

        Catch ex As IOException
            ' An IOException while writing usually means the server stopped reading the body, so a
            ' hint about the upload size limit is logged as well.
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1186) " & ex.Message, t_CurrentResult)
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "Is peak list size greater than web server upload limit?", t_CurrentResult)
            Return False
        Catch ex As System.Net.WebException
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1101) " & ex.Message, t_CurrentResult)
            Return False
        Catch ex As Exception
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1102) " & ex.Message, t_CurrentResult)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sets the proxy and login credentials on the current m_request; it must run after each
    ''' request is created.
    ''' </summary>
    Protected Sub setCredentials()
        'Handle PROXY
        m_request.Credentials = CredentialCache.DefaultCredentials

        ' NoProxy clears the proxy so the request connects directly; DefaultProxy leaves the proxy
        ' that is already configured.
        Select Case InetAccessType
            Case daemonInetAccessType.NoProxy
                m_request.Proxy = Nothing
            Case daemonInetAccessType.WebProxy
                If (Not (String.IsNullOrEmpty(InetProxy))) AndAlso InetProxy.Length > 7 Then
                    Dim myProxyUri As New Uri(InetProxy)
                    m_request.Proxy = New WebProxy(myProxyUri)
                    ' Proxy credentials are set when either the name or the password is present,
                    ' and the missing one becomes "".
                    If (Not (String.IsNullOrEmpty(ProxyUserName))) Or (Not (String.IsNullOrEmpty(ProxyPassword))) Then
                        If (String.IsNullOrEmpty(ProxyUserName)) Then ProxyUserName = ""
                        If (String.IsNullOrEmpty(ProxyPassword)) Then ProxyPassword = ""
                        m_request.Proxy.Credentials = New System.Net.NetworkCredential(ProxyUserName, ProxyPassword)
                    End If
                End If
            Case daemonInetAccessType.DefaultProxy
                'Nothing needed here - the proxy info should have been set up globally
        End Select

        'Handle WEB server login
        If (Not (String.IsNullOrEmpty(WebUserName))) Or (Not (String.IsNullOrEmpty(WebPassword))) Then
            If (String.IsNullOrEmpty(WebUserName)) Then WebUserName = ""
            If (String.IsNullOrEmpty(WebPassword)) Then WebPassword = ""

            Dim myWebUri As New Uri(task_mascot_url)
            Dim myCache As New CredentialCache()
            Dim myNetworkCredential As New NetworkCredential(WebUserName, WebPassword)
            ' One credential is registered under five scheme names for the server URL, so it can
            ' answer whichever scheme the server uses to challenge.
            myCache.Add(myWebUri, "Basic", myNetworkCredential)
            myCache.Add(myWebUri, "NTLM", myNetworkCredential)
            myCache.Add(myWebUri, "Digest", myNetworkCredential)
            myCache.Add(myWebUri, "Negotiate", myNetworkCredential)
            myCache.Add(myWebUri, "Kerberos", myNetworkCredential)

            m_request.Credentials = myCache
        End If

    End Sub
End Class
