Imports System.IO
Imports MascotDataAccess
Imports MascotLib
Imports quasanix.mascot_daemon

Partial Friend Class clsJob

    ''' <summary>Last progress text logged for the running search, so each change is logged once.</summary>
    Protected m_sLastSearchProgress As String = ""

    ''' <summary>
    ''' GET sURL &amp; sRequest from the search server. With security on and a session open, the
    ''' session id is added to the query. True with the reply in sDocument; False (logged) when
    ''' the request fails.
    ''' </summary>
    Public Function GetHttpDocWithLogin(ByVal sURL As String, ByVal sRequest As String, ByRef sDocument As String) As Boolean
        Dim sFull As String = sURL & sRequest
        If sessionID <> "" And MascotSecurityEnabled Then
            sFull &= If(sRequest.Contains("?"), "&", "?") & "sessionID=" & sessionID
        End If
        sDocument = ""
        Try
            If Utilities.GetHttpDocWrapper(sFull, True, sDocument, ThisApp) Then Return True
            g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, " ", "Request " & sURL & sRequest & " failed", False)
        Catch ex As Exception
            g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, " ", "Request " & sURL & sRequest & " failed: " & ex.Message, False)
        End Try
        sDocument = ""
        Return False
    End Function

    ''' <summary>
    ''' The security task numbers (one a line of get_params.pl?Show=MS_TASKS) the logged-in user
    ''' may perform. Nothing when the server cannot be asked.
    ''' </summary>
    Protected Function GetPermittedSecurityTasks(ByVal sURL As String) As List(Of Integer)
        Dim sList As String = ""
        If Not GetHttpDocWithLogin(sURL, "get_params.pl?Show=MS_TASKS", sList) Then Return Nothing
        Dim tasks As New List(Of Integer)
        For Each sLine As String In sList.Split(New Char() {ChrW(13), ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
            Dim iTask As Integer
            If Integer.TryParse(sLine.Trim, iTask) Then tasks.Add(iTask)
        Next
        Return tasks
    End Function

    ''' <summary>
    ''' True when this task may use the search server: security is off, or the logged-in user has
    ''' the daemon client task (SECTASK_DAEMONCLIENT). A refusal is logged unless bSilent.
    ''' </summary>
    Public Function isDaemonPermitted(ByVal sURL As String, ByVal bSilent As Boolean) As Boolean
        If Not MascotSecurityEnabled Then Return True
        Dim tasks As List(Of Integer) = GetPermittedSecurityTasks(sURL)
        If tasks IsNot Nothing AndAlso tasks.Contains(SECTASK_DAEMONCLIENT) Then Return True
        If Not bSilent Then
            If tasks Is Nothing Then
                g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ",
                               "Unable to read the permitted tasks of user " & MascotUserName & " from " & sURL, False)
            Else
                g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ",
                               "User " & MascotUserName & " is not permitted to use the daemon on " & sURL, False)
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Sets spoofable(0), the user the searches of this task run as (read by MakeTags and by
    ''' MakeUpload for USERID). It is the logged-in user, unless the task names another user in
    ''' mascot_user_id (a user id or name from get_params.pl?Show=MS_USERS) and the logged-in user
    ''' may search as another user (security task 22).
    ''' </summary>
    Public Sub SetMySpoof(ByVal sURL As String)
        Const SECTASK_SEARCH_AS_OTHER_USER As Integer = 22
        Dim self As New Utilities.MASCOT_USERS With {.user_name = MascotUserName, .user_full_name = "", .user_email = ""}
        Dim others() As Utilities.MASCOT_USERS = Nothing

        If MascotSecurityEnabled AndAlso GetSpoofList(sURL) Then
            others = spoofable
            For Each u As Utilities.MASCOT_USERS In others
                If String.Equals(u.user_name, MascotUserName, StringComparison.OrdinalIgnoreCase) Then self = u
            Next
        End If
        ReDim spoofable(0)
        spoofable(0) = self

        If String.IsNullOrEmpty(mascot_user_id) OrElse Not MascotSecurityEnabled Then Exit Sub

        Dim tasks As List(Of Integer) = GetPermittedSecurityTasks(sURL)
        If tasks Is Nothing OrElse Not tasks.Contains(SECTASK_SEARCH_AS_OTHER_USER) Then
            g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, " ",
                           "User " & MascotUserName & " may not search as another user; searching as " & MascotUserName, False)
            Exit Sub
        End If
        If others IsNot Nothing Then
            For Each u As Utilities.MASCOT_USERS In others
                If CStr(u.user_id) = mascot_user_id.Trim OrElse String.Equals(u.user_name, mascot_user_id.Trim, StringComparison.OrdinalIgnoreCase) Then
                    spoofable(0) = u
                    g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, " ", "Searching as user " & u.user_name, False)
                    Exit Sub
                End If
            Next
        End If
        g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, " ",
                       "User " & mascot_user_id & " not found on " & sURL & "; searching as " & MascotUserName, False)
    End Sub

    ''' <summary>
    ''' Splits key=value lines (CRLF or LF) into a dictionary; a repeated key keeps its last value.
    ''' </summary>
    Protected Shared Function ParseKeyValueLines(ByVal sDoc As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If sDoc Is Nothing Then Return d
        For Each sLine As String In sDoc.Split(New Char() {ChrW(13), ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
            Dim iEq As Integer = sLine.IndexOf("="c)
            If iEq > 0 Then d(sLine.Substring(0, iEq).Trim) = sLine.Substring(iEq + 1)
        Next
        Return d
    End Function

    ''' <summary>
    ''' One poll of the submitted search (client.pl?status&amp;task_id=). While it waits or runs the
    ''' progress is logged when it changes. When it is complete the result file is read into the
    ''' result row, exported, the post-search command runs, the follow-up is done and the file is
    ''' marked done; on a search error the error text goes to the result row. A pending pause is
    ''' honoured once the search has ended.
    ''' </summary>
    Protected Sub SearchRunning()
        Dim sTaskID As String = GetFieldOrDefault(t_CurrentFile.mascot_task_id, "")
        Dim sDoc As String = ""
        If Not GetHttpDocWithLogin(task_mascot_url, "client.pl?status&task_id=" & sTaskID, sDoc) Then Exit Sub
        Dim status As Dictionary(Of String, String) = ParseKeyValueLines(sDoc)
        Dim sStatus As String = ""
        status.TryGetValue("status", sStatus)

        Select Case LCase(sStatus)
            Case "id_assigned", "queued", "running"
                Dim sProgress As String = "Search " & LCase(sStatus)
                Dim sStage As String = Nothing
                Dim iStep As Integer
                If LCase(sStatus) = "running" AndAlso MascotHelpers.IsDetailedSearchProgressAvailable(ServerVersion) AndAlso
                   MascotHelpers.TryParseSearchStageAndStep(sDoc, sStage, iStep) Then
                    sProgress &= ": " & sStage
                    If iStep >= 0 Then sProgress &= " (step " & iStep & ")"
                End If
                If sProgress <> m_sLastSearchProgress Then
                    m_sLastSearchProgress = sProgress
                    g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, sProgress, t_CurrentResult)
                End If
                Exit Sub

            Case "complete"
                Dim sFile As String = ""
                status.TryGetValue("file", sFile)
                SearchComplete(sFile)

            Case "error"
                Dim sErr As String = ""
                status.TryGetValue("error", sErr)
                Dim errNum As Short = CShort(Val(sErr))
                Dim sErrText As String = GetMascotErrorText(task_mascot_url, errNum, sTaskID, ServerVersion)
                g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "Search failed: " & sErrText, t_CurrentResult)
                HangOnStatus("<error>", -1, -1, sErrText, "", "")
                If File.Exists(rover_path) And import_filter = TaskLabelDistiller Then
                    StatusInfo.StatusMsg = sErrText
                    StatusInfo.ErrorCode = errNum
                    UpdateDistillerSearchStatus(StatusInfo)
                End If
                FileDone()

            Case Else
                g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file,
                               "Unexpected search status """ & sStatus & """ for search " & sTaskID, t_CurrentResult)
                Exit Sub
        End Select

        m_sLastSearchProgress = ""
        my_job_searching = False
        If PleasePause Then
            PleasePause = False
            PauseTask()
        End If
    End Sub

    ''' <summary>
    ''' The search finished: read its result file (path relative to the cgi folder), record the
    ''' top hit, export, run the post-search command and do the follow-up.
    ''' </summary>
    Protected Sub SearchComplete(ByVal sFile As String)
        Dim res As New RESULT_INFO
        Dim sDoc As String = ""
        If sFile = "" OrElse Not GetHttpDocWithLogin(task_mascot_url, sFile, sDoc) Then
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "Unable to read the result file " & sFile, t_CurrentResult)
            HangOnStatus("<error>", -1, -1, "Result file not readable", "", "")
            FileDone()
            Exit Sub
        End If

        Dim reply As Dictionary(Of String, String) = ParseKeyValueLines(sDoc)
        Dim valueOf = Function(k As String) If(reply.ContainsKey(k), reply(k), "")
        res.queries = CInt(Val(valueOf("queries")))
        res.num_hits = CInt(Val(valueOf("num_hits")))
        res.h1 = valueOf("h1")
        res.h1_text = valueOf("h1_text")
        res.resultsperlscript = "master_results.pl"
        res.resultsUrl = task_mascot_url & res.resultsperlscript & "?file=" & sFile
        res.exportpath = ""

        Dim iMass As Integer = -1
        Dim iScore As Integer = -1
        If res.num_hits > 0 Then
            iMass = CInt(Val(valueOf("h1_mass")))
            iScore = CInt(Val(valueOf("h1_score")))
        End If
        Dim sDatabase As String = valueOf("database")
        HangOnStatus(res.h1, iMass, iScore, res.h1_text, sDatabase, res.resultsUrl)
        g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file,
                       "Search complete: " & res.queries & " queries, " & res.num_hits & " hits, results at " & res.resultsUrl, t_CurrentResult)

        If File.Exists(rover_path) And import_filter = TaskLabelDistiller Then
            StatusInfo.ResultsFile = sFile
            StatusInfo.StatusMsg = "Search complete"
            StatusInfo.ErrorCode = 0
            UpdateDistillerSearchStatus(StatusInfo)
        End If

        If export_fields <> "" Then ExportResults(sFile, res.exportpath)

        If Not ExternalProcess("PostSearch", sFile, res.resultsUrl, res.exportpath) Then
            PleasePause = True
        End If

        Dim bWeak As Boolean = res.num_hits = 0 OrElse iScore < fu_score
        Dim bRepeat As Boolean = False
        If follow_up = 1 AndAlso bWeak Then
            If fu_move Then PassToFollower()
            If fu_repeat Then bRepeat = RepeatLater()
        End If
        If Not bRepeat Then FileDone()

        If import_filter = TaskLabelDistiller AndAlso DistillerQuantOK AndAlso quant_method > "" Then
            DistillerQuantitateInit()
        End If
    End Sub

    ''' <summary>Marks the current file searched: it is never due again.</summary>
    Protected Sub FileDone()
        t_CurrentFile.next_action = dtYearZero
        Using c As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
            TryToUpdateRow(New DaemonFileTable(c, uID), t_CurrentFile)
        End Using
    End Sub

    ''' <summary>
    ''' Follow-up: the weak file goes to the follower task named in fu_task ("id label"), with its
    ''' cached peak list, to be searched there.
    ''' </summary>
    Protected Sub PassToFollower()
        Dim iFollower As Integer
        If fu_task Is Nothing OrElse Not Integer.TryParse(Split(fu_task, " ", 2)(0), iFollower) Then
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "Follow-up task not defined: " & fu_task, t_CurrentResult)
            Exit Sub
        End If
        Dim row As New DaemonFileRow
        With row
            .task_UID = iFollower
            .file_name = t_CurrentFile.file_name
            .peak_list = If(t_CurrentFile.peak_list, If(upload_path > "", upload_path, Nothing))
            .file_comment = t_CurrentFile.file_comment
            .next_action = Now
        End With
        Using c As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
            If TryToAddNew(New DaemonFileTable(c, iFollower), row) <> 0 Then
                g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Passed to follow-up task " & fu_task, t_CurrentResult)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Follow-up: the file is searched again one fu_interval from now, with a new result row, up to
    ''' fu_number repeats (counted by its result rows). True when the file row was rescheduled.
    ''' </summary>
    Protected Function RepeatLater() As Boolean
        Using c As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
            Dim done As New DaemonResultTable(c)
            done.LoadResultsForTask(uID)
            If done.Where(Function(r) r.input_data_file = t_CurrentResult.input_data_file).Count() > fu_number Then Return False
        End Using
        Dim dueAt As Date
        Select Case fu_interval
            Case "minutes" : dueAt = Now.AddMinutes(1)
            Case "hours" : dueAt = Now.AddHours(1)
            Case "weeks" : dueAt = Now.AddDays(7)
            Case Else : dueAt = Now.AddDays(1)
        End Select
        t_CurrentFile.next_action = dueAt
        t_CurrentFile.mascot_task_id = Nothing
        t_CurrentFile.result_number = Nothing
        t_CurrentFile.file_comment = secondary_search_title
        Using c As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
            If Not TryToUpdateRow(New DaemonFileTable(c, uID), t_CurrentFile) Then Return False
        End Using
        g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Search repeated at " & dueAt, t_CurrentResult)
        Return True
    End Function

End Class
