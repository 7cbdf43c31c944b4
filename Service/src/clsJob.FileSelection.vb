' Picks the next data file a scheduled task should process, for three task modes, and then builds
' the multipart text that submits it. Each Prep function reloads the task's file rows sorted by
' next_action ascending. It skips rows whose next_action is not after dtYearZero, stores the first
' eligible row in t_CurrentFile and sets next_class_action as the time to run again. MonitorPrep
' also scans a watched directory, adds new files to the table, and keeps a change-notification
' handle in hWatched across calls, created only while FirstTime is set. MakeMime reads
' t_CurrentFile, so a Prep call must have chosen a row first.
Option Strict Off
Option Explicit On

Imports MascotDataAccess
Imports MascotLib

Partial Class clsJob
    ''' <summary>
    ''' Returns True once a watched file's size has been measured twice, at least locked_out_delay
    ''' seconds apart, with the same positive result. A failed table write jumps to ExitPrep, which
    ''' returns False and skips the delay cap and the FirstTime reset, so the first-run setup
    ''' repeats on the next call.
    ''' </summary>
    Protected Function MonitorPrep() As Boolean
        Dim bSuccess As Boolean
        Dim file_name As String
        Dim monitor_folders = New StringDictionary
        Dim file_size As Integer
        Dim chosen_file As String
        Dim watch_path As String
        Dim filter As Integer
        Dim file_list = New Dictionary(Of String, Integer)

        Console.WriteLine(Now & " " & uID & " Enter MonitorPrep")
        bSuccess = False
        t_CurrentFile = Nothing
        t_CurrentResult = New DaemonResultRow
        Using odbc_connection As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
            Dim the_files As New DaemonFileTable(odbc_connection, uID)
            the_files.SortString = "next_action asc"
            the_files.Reload()
            ' If this is not the first task execution, then check for a waiting notification
            If Not FirstTime And hWatched <> 0 Then
                If WaitForSingleObject(hWatched, 1) Then
                    GoTo TableEnd
                Else
                    ' Re-arms the notification for the next call. If that fails, the handle is
                    ' closed and zeroed, so the test above no longer applies and the directory is
                    ' scanned on every later call.
                    If FindNextChangeNotification(hWatched) = 0 Then
                        FindCloseChangeNotification(hWatched)
                        hWatched = 0
                    End If
                End If
            End If
            ' On the first run, files already in the table are put into monitor_list by local
            ' name, and monitor_list is passed to FindFile below.
            If FirstTime And the_files.Count > 0 Then
                For Each ndata In the_files
                    Dim old_file As String = GetLocalName(ndata.file_name)
                    If Not monitor_list.ContainsKey(old_file) Then
                        monitor_list.Add(old_file, old_file)
                    End If
                Next ndata
            End If
            ' If the task is being executed for the first time, then create a file change notification
            If FirstTime Then
                ' Derives the directory to watch from a pattern. With a backslash separator,
                ' "C:\data\run*" becomes "C:\data\run*\", is cut at the wildcard to "C:\data\run",
                ' and then is cut after the last separator to "C:\data\".
                watch_path = monitor_directory
                If Right$(watch_path, 1) <> DirSepChar Then
                    watch_path = watch_path & DirSepChar
                End If
                If InStr(watch_path, "*") > 0 Then
                    watch_path = Left$(watch_path, InStr(watch_path, "*") - 1)
                End If
                If InStr(watch_path, "?") > 0 Then
                    watch_path = Left$(watch_path, InStr(watch_path, "?") - 1)
                End If
                watch_path = Left$(watch_path, InStrRev(watch_path, DirSepChar))
                filter = FILE_NOTIFY_CHANGE_FILE_NAME Or FILE_NOTIFY_CHANGE_DIR_NAME
                If hWatched <> 0 Then
                    FindCloseChangeNotification(hWatched)
                End If
                hWatched = 0
                hWatched = FindFirstChangeNotification(watch_path, sub_directories, filter)
                ' A result of 1 and INVALID_HANDLE_VALUE are both stored as 0, so later calls skip
                ' the wait and always scan.
                If hWatched = 1 Then
                    hWatched = 0
                End If
                If hWatched = INVALID_HANDLE_VALUE Then
                    hWatched = 0
                End If
            End If
            ' Build a list of all files in the directory that match the filter
            If InStr(monitor_directory, "*") > 0 Or InStr(monitor_directory, "?") > 0 Then
                ExpandFolder(monitor_directory & DirSepChar & "*", monitor_folders)
            Else
                monitor_folders.Add(monitor_directory, monitor_directory)
            End If
            ' FindFile fills new_file_list, a member that keeps its entries across calls until
            ' they are moved to monitor_list below.
            For Each chosen_file In monitor_folders.Values
                FindFile(chosen_file, monitor_filename, monitor_list, new_file_list, sub_directories, DataFileIsFolder())
            Next chosen_file
            ' When the table holds more rows than there are new files, each file is first looked
            ' up by UNC name so no duplicate row is added. In the other branch every new file is
            ' added without a lookup.
            If the_files.Count > new_file_list.Count Then
                For Each chosen_file In new_file_list.Keys
                    file_name = UNCPath.GetUNCPath(chosen_file).UNCName
                    ' Add any files in the file list that aren't yet in the table
                    Dim nDataFile As DaemonFileRow = the_files.GetFileName(file_name)
                    If nDataFile Is Nothing Then
                        nDataFile = New DaemonFileRow
                        With nDataFile
                            .task_UID = uID
                            .file_name = file_name
                            ' On the first run with new_files_only set, next_action is dtYearZero,
                            ' so the row exists but is never chosen, because selection needs
                            ' next_action to be later than dtYearZero.
                            If FirstTime And new_files_only Then
                                .next_action = dtYearZero
                            Else
                                .next_action = Now
                                If IO.Directory.Exists(chosen_file) Then
                                    Try
                                        ' A folder's size is truncated to fit the field. A size
                                        ' that cannot be read is logged and stored as -1, as is a
                                        ' path that no longer exists.
                                        .file_size = TruncateLong(GetFolderSize(chosen_file, False))
                                    Catch ex As Exception
                                        g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, " ", ex.Message, False)
                                        .file_size = -1
                                    End Try
                                Else
                                    If IO.File.Exists(chosen_file) Then
                                        .file_size = TruncateLong(New IO.FileInfo(chosen_file).Length)
                                    Else
                                        .file_size = -1
                                    End If
                                End If
                                .size_checked = Now
                            End If
                        End With
                        ' A result of 0 from TryToAddNew aborts the call. Files not yet processed
                        ' stay in new_file_list because the move loop below never runs.
                        If TryToAddNew(the_files, nDataFile) = 0 Then
                            GoTo ExitPrep
                        End If
                    End If
                    file_list.Add(chosen_file, 0)
                Next chosen_file
                ' Files are moved only after the loop over new_file_list ends, because removing
                ' keys while enumerating it would break the enumeration.
                For Each chosen_file In file_list.Keys
                    new_file_list.Remove(chosen_file)
                    monitor_list.Add(chosen_file, chosen_file)
                Next chosen_file
            Else
                For Each chosen_file In new_file_list.Keys
                    file_name = UNCPath.GetUNCPath(chosen_file).UNCName
                    Dim nDataFile As New DaemonFileRow
                    With nDataFile
                        .task_UID = uID
                        .file_name = file_name
                        If FirstTime And new_files_only Then
                            .next_action = dtYearZero
                        Else
                            .next_action = Now
                            If IO.Directory.Exists(chosen_file) Then
                                Try
                                    .file_size = TruncateLong(GetFolderSize(chosen_file, False))
                                Catch ex As Exception
                                    g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, " ", ex.Message, False)
                                    .file_size = -1
                                End Try
                            Else
                                If IO.File.Exists(chosen_file) Then
                                    .file_size = TruncateLong(New IO.FileInfo(chosen_file).Length)
                                Else
                                    .file_size = -1
                                End If
                            End If
                            .size_checked = Now
                        End If
                    End With
                    If TryToAddNew(the_files, nDataFile) = 0 Then
                        GoTo ExitPrep
                    End If
                    file_list.Add(chosen_file, 0)
                Next chosen_file
                For Each chosen_file In file_list.Keys
                    new_file_list.Remove(chosen_file)
                    monitor_list.Add(chosen_file, chosen_file)
                Next chosen_file
            End If
TableEnd:
            ' The default is one day ahead, because an OLE date counts whole days as 1.0.
            next_class_action = Date.FromOADate(Now.ToOADate + 1)
            For Each nDataFile In the_files
                ' The year-zero rows marked during the first run are never measured or chosen
                ' here.
                If nDataFile.next_action.Value > dtYearZero Then
                    Dim tNow = Date.Now
                    Dim tCheck = tNow
                    ' A row with no size_checked uses the current time, so its elapsed time is 0
                    ' and it waits for a later pass.
                    If nDataFile.size_checked.HasValue Then
                        tCheck = nDataFile.size_checked.Value
                    End If
                    ' For example, with locked_out_delay set to 60, a row stored at 10:00:00 with
                    ' size 500 is measured again after 10:01:00. A result of 500 chooses the row.
                    ' A result of 800 stores 800 and restarts the 60-second wait.
                    If (tNow - tCheck).TotalSeconds > locked_out_delay Then
                        file_size = Verify4Monitor(GetLocalName(nDataFile.file_name))
                        If file_size > 0 And file_size = GetFieldOrDefault(nDataFile.file_size, 0) Then
                            next_class_action = nDataFile.next_action
                            bSuccess = True
                            t_CurrentFile = nDataFile
                            Exit For
                        Else
                            nDataFile.size_checked = Now
                            ' Math.Abs turns a negative result from Verify4Monitor into the stored
                            ' size, and this never matches at the check above, because that check
                            ' requires a positive size.
                            nDataFile.file_size = Math.Abs(file_size)
                            If TryToUpdateRow(the_files, nDataFile) = False Then
                                GoTo ExitPrep
                            End If
                        End If
                    End If
                End If
            Next nDataFile
        End Using
        ' Seconds are converted to days by dividing by 3600 and then by 24. A delay of 30 adds
        ' about 0.000347 days, so the next run is at most 30 seconds away.
        If next_class_action > Date.FromOADate(Now.ToOADate + CDbl(monitor_action_delay) / 3600 / 24) Then
            next_class_action = Date.FromOADate(Now.ToOADate + CDbl(monitor_action_delay) / 3600 / 24)
        End If
        FirstTime = False
        Console.WriteLine(Now & " " & uID & " Exit MonitorPrep")
ExitPrep:
        MonitorPrep = bSuccess
    End Function
    ''' <summary>
    ''' Picks the first active row that already has cached intermediate or peak-list data, or that
    ''' passes the filter or existence checks below. A row that fails every check is logged and
    ''' disabled by setting its next_action to dtYearZero. Runtime errors go to ErrorHandler, which
    ''' logs them and schedules a retry after follower_action_delay.
    ''' </summary>
    Protected Function FollowerPrep() As Boolean
        Dim bSuccess As Boolean
        On Error GoTo ErrorHandler
        Dim strError As String

        bSuccess = False
        Console.WriteLine(Now & " " & uID & " Enter FollowerPrep")
        next_class_action = Date.FromOADate(Now.ToOADate + 1)
        t_CurrentFile = Nothing
        t_CurrentResult = New DaemonResultRow
        Using odbc_connection As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
            Dim the_files As New DaemonFileTable(odbc_connection, uID)
            the_files.SortString = "next_action asc"
            the_files.Reload()
            For Each nDataFile In the_files
                If nDataFile.next_action > dtYearZero Then
                    ' Comparing a string as greater than "" is true only when it is non-empty.
                    If GetFieldOrDefault(nDataFile.intermediate, "") > "" Or GetFieldOrDefault(nDataFile.peak_list, "") > "" Then
                        next_class_action = nDataFile.next_action
                        bSuccess = True
                        t_CurrentFile = nDataFile
                        Exit For
                    ElseIf import_filter = "ABSciexMSDC" And Right$(UCase$(nDataFile.file_name), 5) <> ".WIFF" Then
                        next_class_action = nDataFile.next_action
                        bSuccess = True
                        t_CurrentFile = nDataFile
                        Exit For
                    ElseIf Verify4Monitor(GetLocalName(nDataFile.file_name)) > 0 Then
                        next_class_action = nDataFile.next_action
                        bSuccess = True
                        t_CurrentFile = nDataFile
                        Exit For
                    Else
                        g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", "(MDS1156) " & nDataFile.file_name & " does not exist", False)
                        nDataFile.next_action = dtYearZero
                        If TryToUpdateRow(the_files, nDataFile) = False Then
                            GoTo ExitPrep
                        End If
                    End If
                End If
            Next nDataFile
        End Using
        If next_class_action > Date.FromOADate(Now.ToOADate + CDbl(follower_action_delay) / 3600 / 24) Then
            next_class_action = Date.FromOADate(Now.ToOADate + CDbl(follower_action_delay) / 3600 / 24)
        End If
        FirstTime = False
        ' Jumps past the handler so that a normal exit does not log an error.
        GoTo ExitPrep

ErrorHandler:
        strError = "(MDS1030) " & Err.Number & ": " & Err.Description
        g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", strError, False)
        next_class_action = Date.FromOADate(Now.ToOADate + CDbl(follower_action_delay) / 3600 / 24)

ExitPrep:
        FollowerPrep = bSuccess
    End Function
    ''' <summary>
    ''' Follows the same selection as FollowerPrep, except that cached intermediate or peak-list
    ''' data does not qualify a row. It neither initialises nor caps next_class_action, so when no
    ''' row qualifies, the value from an earlier call is kept, and its handler also leaves that
    ''' value unchanged.
    ''' </summary>
    Protected Function BatchPrep() As Boolean
        Dim bSuccess As Boolean
        On Error GoTo ErrorHandler
        Dim strError As String

        Console.WriteLine(Now & " " & uID & " Enter BatchPrep")
        bSuccess = False
        t_CurrentFile = Nothing
        t_CurrentResult = New DaemonResultRow
        Using odbc_connection As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
            Dim the_files As New DaemonFileTable(odbc_connection, uID)
            the_files.SortString = "next_action asc"
            the_files.Reload()
            For Each nDataFile In the_files
                If nDataFile.next_action > dtYearZero Then
                    If import_filter = "ABSciexMSDC" And Right$(UCase$(nDataFile.file_name), 5) <> ".WIFF" Then
                        bSuccess = True
                        next_class_action = nDataFile.next_action
                        t_CurrentFile = nDataFile
                        Exit For
                    ElseIf Verify4Monitor(GetLocalName(nDataFile.file_name)) > 0 Then
                        bSuccess = True
                        next_class_action = nDataFile.next_action
                        t_CurrentFile = nDataFile
                        Exit For
                    Else
                        ' A row that fails both checks is disabled by setting next_action to
                        ' dtYearZero, so later passes skip it. A failed update exits with False.
                        g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", "(MDS1157) " & nDataFile.file_name & " does not exist or is empty", False)
                        nDataFile.next_action = dtYearZero
                        If TryToUpdateRow(the_files, nDataFile) = False Then
                            GoTo ExitPrep
                        End If
                    End If
                End If
            Next nDataFile
        End Using
        FirstTime = False
        GoTo ExitPrep

ErrorHandler:
        strError = "(MDS1031) " & Err.Number & ": " & Err.Description
        g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", strError, False)

ExitPrep:
        BatchPrep = bSuccess
    End Function

    ''' <summary>
    ''' Reads the whole file at upload_path using peak_list_encoding. A byte-order mark, when
    ''' present, overrides that encoding. On any exception the error is logged and the function ends
    ''' without a Return, so it yields Nothing.
    ''' </summary>
    Protected Function SlurpCompleteFile(ByRef infile As String) As String
        Try
            Using reader As New Global.System.IO.StreamReader(upload_path, Global.System.Text.Encoding.GetEncoding(peak_list_encoding), True)
                Return reader.ReadToEnd()
            End Using
        Catch e As Exception
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, e.Message, t_CurrentResult)
        End Try
    End Function
    ''' <summary>
    ''' Builds strMime. It merges the tagged title with the file comment, substitutes the
    ''' placeholders, and then writes a COM part holding the title and the header of a FILE part.
    ''' </summary>
    Protected Sub MakeMime()
        Dim strError As String
        Dim tag_parts() As String
        Dim InStrIdx As Integer
        Dim strMimeBuf As text.StringBuilder
        strMimeBuf = New text.StringBuilder

        Console.WriteLine(Now & " " & uID & " Enter MakeMime")

        On Error GoTo ErrorHandler

        With t_CurrentFile
            If .file_comment Is Nothing Then
                secondary_search_title = ""
            Else
                secondary_search_title = .file_comment
            End If
        End With

        ' Either title is used alone when the other is empty. With "Run A" and "lane 2" the result
        ' is "Run A (lane 2)".
        If tagged_search_title <> "" And secondary_search_title = "" Then
            my_search_title = tagged_search_title
        ElseIf tagged_search_title = "" And secondary_search_title <> "" Then
            my_search_title = secondary_search_title
        ElseIf tagged_search_title <> "" And secondary_search_title <> "" Then
            my_search_title = tagged_search_title & " " & "(" & secondary_search_title & ")"
        Else
            my_search_title = ""
        End If

        ' Each tag_list entry is a placeholder and its replacement separated by Chr(0). Only the
        ' first case-insensitive match is replaced. For "x <a> y" with tag "<a>" and replacement
        ' "Z", the match is at 3, the right part has length 7-3+1-3=2, which is " y", and the
        ' result is "x Z y".
        For Each tag_entry In tag_list
            tag_parts = Split(tag_entry, Chr(0))
            InStrIdx = InStr(1, my_search_title, tag_parts(0), CompareMethod.Text)
            If InStrIdx > 0 Then
                my_search_title = Left$(my_search_title, InStrIdx - 1) & tag_parts(1) & Right$(my_search_title, Len(my_search_title) - InStrIdx + 1 - Len(tag_parts(0)))
            End If
        Next tag_entry
        InStrIdx = InStr(1, my_search_title, "<datafilename>", CompareMethod.Text)
        If InStrIdx > 0 Then
            my_search_title = Left$(my_search_title, InStrIdx - 1) & my_data_file & Right$(my_search_title, Len(my_search_title) - InStrIdx + 1 - Len("<datafilename>"))
        End If
        InStrIdx = InStr(1, my_search_title, "<datafilepath>", CompareMethod.Text)
        If InStrIdx > 0 Then
            my_search_title = Left$(my_search_title, InStrIdx - 1) & my_data_path & Right$(my_search_title, Len(my_search_title) - InStrIdx + 1 - Len("<datafilepath>"))
        End If

        ' The peak-list and sample-number placeholders are replaced only when the row has a
        ' non-empty or positive value. Otherwise the placeholder text stays in the title.
        If GetFieldOrDefault(t_CurrentFile.peak_list, "") <> "" Then
            InStrIdx = InStr(1, my_search_title, "<cachedpeaklist>", CompareMethod.Text)
            If InStrIdx > 0 Then
                my_search_title = Left$(my_search_title, InStrIdx - 1) & GetFieldOrDefault(t_CurrentFile.peak_list, "") & Right$(my_search_title, Len(my_search_title) - InStrIdx + 1 - Len("<cachedpeaklist>"))
            End If
        End If
        If GetFieldOrDefault(t_CurrentFile.sample_number, 0) > 0 Then
            InStrIdx = InStr(1, my_search_title, "<samplenumber>", CompareMethod.Text)
            If InStrIdx > 0 Then
                my_search_title = Left$(my_search_title, InStrIdx - 1) & GetFieldOrDefault(t_CurrentFile.sample_number, 0) & Right$(my_search_title, Len(my_search_title) - InStrIdx + 1 - Len("<samplenumber>"))
            End If
        End If
        ' by using a string buffer we can avoid reallocating large strings for every field.

        strMimeBuf.Append(strMimeProto)
        ' Each part starts with "--" and the boundary, then strContent followed by the quoted
        ' field name, then a blank line, then the value.
        strMimeBuf.Append("--")
        strMimeBuf.Append(strBoundary)
        strMimeBuf.Append(vbCrLf)
        strMimeBuf.Append(strContent)
        strMimeBuf.Append("""COM""")
        strMimeBuf.Append(vbCrLf)
        strMimeBuf.Append(vbCrLf)
        strMimeBuf.Append(my_search_title)
        strMimeBuf.Append(vbCrLf)
        strMimeBuf.Append("--")
        strMimeBuf.Append(strBoundary)
        strMimeBuf.Append(vbCrLf)
        strMimeBuf.Append(strContent)

        ' When cached intermediate data exists, the FILE part carries my_data_path as a plain
        ' value. Otherwise the path is given as the part's filename, and only the optional sFormat
        ' line follows, because no file content is appended here.
        If GetFieldOrDefault(t_CurrentFile.intermediate, "") <> "" Then
            strMimeBuf.Append("""FILE""")
            strMimeBuf.Append(vbCrLf)
            strMimeBuf.Append(vbCrLf)
            strMimeBuf.Append(my_data_path)
            strMimeBuf.Append(vbCrLf)
        Else
            strMimeBuf.Append("""FILE""; filename=")
            strMimeBuf.Append("""" & my_data_path & """")
            strMimeBuf.Append(vbCrLf)
            strMimeBuf.Append(vbCrLf)
            If sFormat <> "" Then
                strMimeBuf.Append(sFormat)
                strMimeBuf.Append(vbCrLf)
            End If
        End If
        strMime = strMimeBuf.ToString
        Exit Sub

' On error the failure is logged and strMime is left as it was before the call.
ErrorHandler:
        strError = "(MDS1034) " & Err.Number & ": " & Err.Description
        g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, strError, t_CurrentResult)
    End Sub

End Class
