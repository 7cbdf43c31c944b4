' Drives one daemon task from a timer. Each tick of a System.Timers.Timer calls TimerElapsed,
' which uses Interlocked flags to run Take_Action. A job never runs Take_Action twice at once, and
' on first-run ticks only one job at a time does its first-run work. Take_Action logs in to the
' search server once per session. It then either services a job already in flight or takes the
' next file through schedule-specific preparation, a result row, peak-list import and search
' submission. State carried between ticks lives in the fields: the current file and result rows,
' the job-mode flags, upload_path/upload_content and next_class_action.
Imports MascotDataAccess
Imports MascotLib
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Timers
Imports quasanix.mascot_daemon

Partial Friend Class clsJob

#Region "Data"

	''' <summary>
	''' Created, enabled and wired to TimerElapsed by the first StartTimer(Double) call;
	''' StartTimer() throws if it is still Nothing.
	''' </summary>
	<Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1823:AvoidUnusedPrivateFields")> _
	Protected m_Timer As Timers.Timer

	''' <summary>
	''' Per-job busy flag, 0 when free and 1 while Take_Action runs, claimed with
	''' Interlocked.CompareExchange so an overlapping tick of the same job exits instead of running
	''' concurrently.
	''' </summary>
	Protected m_iSyncPoint As Integer

	''' <summary>
	''' Shared by every clsJob instance and claimed only on first-run ticks, so the first-run work
	''' of different jobs is serialised.
	''' </summary>
	Protected Shared m_iSharedSyncPoint As Integer = 0

	''' <summary>
	''' File row being worked on; its mascot_task_id, result_number, intermediate and sample_number
	''' values decide which branch Take_Action follows on each tick.
	''' </summary>
	Protected t_CurrentFile As DaemonFileRow

	''' <summary>
	''' Result row for the current file, reloaded by result_number when the file row already points
	''' at one, otherwise filled in and inserted by Take_Action.
	''' </summary>
	Protected t_CurrentResult As DaemonResultRow

	Protected Const strBoundary As String = "---------------------------gc0p4Jq49782jU35Frq980"
	''' <summary>
	''' The boundary text is repeated here rather than built from strBoundary, so changing one
	''' constant means changing the other to match.
	''' </summary>
	Protected Const strHeader As String = "multipart/form-data; boundary=---------------------------gc0p4Jq49782jU35Frq980" & vbCrLf
	Protected Const strContent As String = "Content-Disposition: form-data; name="

	''' <summary>
	''' Selects the first-run path both in TimerElapsed (shared lock) and in Take_Action
	''' (Housekeeping and the PreTask command).
	''' </summary>
	Protected FirstTime As Boolean
	Protected strMimeProto As String
	Protected strMime As String
	Protected file_number As Integer
	''' <summary>
	''' Take_Action returns early while this lies in the future; after a file yields no usable data
	''' it is pushed no_data_delay seconds ahead.
	''' </summary>
	Protected next_class_action As Date
	Protected monitor_list As Dictionary(Of String, String)
	Protected new_file_list As Dictionary(Of String, String)
	Protected tagged_search_title As String
	Protected secondary_search_title As String
	Protected tag_list As Collection
	Protected helperArg As String
	''' <summary>
	''' Either this holds the upload body in memory or upload_path names a file to upload;
	''' Take_Action accepts any non-empty content, or a path to an existing file longer than 3
	''' bytes.
	''' </summary>
	Protected upload_content As String
	Protected upload_path As String
	Protected temp_search_priority As Short
	Protected peak_list_save As String
	Protected oUtilXmlAccess As Object
	Protected sFormat As String
	Protected sFormatParam As String
	Protected sSearchParam As String
	Protected SpecialProcessing As String
	Protected original_path As String
	Protected bOUTPATH As Boolean
	Protected bOUTFILE As Boolean
	Protected bOUTDIR As Boolean
	Protected SaveStdOut As Boolean
	Protected m_GenericProc As Process
	Protected m_StdOut As StreamWriter
	''' <summary>
	''' Filled at login from the client.pl?version reply, keeping only the text after the word
	''' "Version" with trailing control characters and spaces removed.
	''' </summary>
	Protected ServerVersion As String
	Protected spoofable As Utilities.MASCOT_USERS()
	Public sessionID As String
	Public MascotSecurityEnabled As Boolean
	Protected m_request As HttpWebRequest
	Protected m_response As WebResponse
	Protected hWatched As Integer
	Protected StatusInfo As modGlobal.DISTILLER_STATUS_INFO
	Protected rover_path As String
	Protected quant_method As String
	Protected Extension As String
	Protected CurrentDistillerSample As Short

#End Region '################################################################

#Region "Public interface"
	'Accessor functions for the task table
	'Some of these may be differenct to name of the column on the table
	Public uID As Integer
	Public task_label As String
	Public parameter_set As String
	Public import_filter As String
	Public import_filter_path As String
	Public import_filter_description As String
	Public import_filter_output_extension As String
	Public filter_options As String
	Public filter_fields As String
	Public export_fields As String
	Protected my_schedule_type As String
	Public new_files_only As Boolean
	Public sub_directories As Boolean
	Public monitor_directory As String
	Public monitor_filename As String
	Public follow_up As Short
	Public fu_score As Integer
	Public fu_repeat As Boolean
	Public fu_number As Integer
	Protected my_fu_interval As String
	Public fu_move As Boolean
	Public fu_discard As Boolean
	Public fu_task As String
	Protected my_status As String
	Public auto_print As Boolean
	Public pre_task_command As String
	Public pre_task_wait As Boolean
	Public pre_task_halt As Boolean
	Public pre_search_command As String
	Public pre_search_wait As Boolean
	Public pre_search_halt As Boolean
	Public post_search_command As String
	Public post_search_wait As Boolean
	Public post_search_halt As Boolean
	Public post_task_command As String
	Public post_task_wait As Boolean
	Public post_task_halt As Boolean
	Public msm_user_name As String
	Public merge_data_files As Boolean
	Public search_priority As Short
	Public mascot_user_id As String
	Public start_after As String
	'Accessor functions for the task table
	Protected my_created As Date
	Protected my_control_index As Short
	Protected my_job_searching As Boolean
	Protected my_job_processing As Boolean
	Protected my_job_quanting As Boolean
	Protected my_job_import_generic As Boolean
	Protected my_data_file As String
	Protected my_data_path As String
	Protected my_search_title As String
	Protected my_peak_list_cache As String
	Public PleasePause As Boolean
	Public task_mascot_url As String

#End Region

#Region "Timer"
	''' <summary>
	''' The first call creates the timer with this interval, enables it and attaches TimerElapsed.
	''' Later calls stop the timer and change the interval only when it differs. Every path ends in
	''' StartTimer().
	''' </summary>
	Public Sub StartTimer(ByVal dInterval As Double)

		If m_Timer Is Nothing Then

			m_Timer = New Timers.Timer(dInterval)
			m_Timer.Enabled = True
			AddHandler m_Timer.Elapsed, AddressOf TimerElapsed
		Else
			If m_Timer.Interval <> dInterval Then
				'Stop the timer, set the new interval, start the timer
				Call StopTimer()
				m_Timer.Interval = dInterval
			End If
		End If
		Call StartTimer()
	End Sub

	''' <summary>
	''' Precondition: StartTimer(Double) has created the timer; otherwise a MascotException is
	''' raised rather than a null reference.
	''' </summary>
	Public Sub StartTimer()

		If m_Timer Is Nothing Then
			Throw New MascotException(MascotLog.eEventLevel.eError, uID, task_label, " ", "Timer started without being initialised")
		End If

		m_Timer.Start()

	End Sub

	''' <summary>
	''' Needs the timer created by StartTimer(Double), because m_Timer is used without a Nothing
	''' check.
	''' </summary>
	Public Sub StopTimer()
		m_Timer.Stop()
	End Sub

	<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1062:Convert to virtual method", MessageId:="Service.clsJob.TimerElapsed(System.Object,System.Timers.ElapsedEventArgs)")> _
	Protected Sub TimerElapsed(ByVal sender As Object, ByVal e As ElapsedEventArgs)

		If FirstTime Then
			' The shared flag is taken before the job flag. If the job flag is busy, the shared
			' flag is released before exiting so other jobs' first runs are not blocked.
			If Interlocked.CompareExchange(m_iSharedSyncPoint, 1, 0) <> 0 Then
				Console.WriteLine(Now & " " & uID & " FirstTime: Attempt to Take_Action blocked by m_iSharedSyncPoint")
				Exit Sub
			Else
				Console.WriteLine(Now & " " & uID & " FirstTime: Attempt to Take_Action allowed by m_iSharedSyncPoint")
				If Interlocked.CompareExchange(m_iSyncPoint, 1, 0) <> 0 Then
					Console.WriteLine(Now & " " & uID & " FirstTime: Attempt to Take_Action blocked by m_iSyncPoint")
					Interlocked.Exchange(m_iSharedSyncPoint, 0)
					Exit Sub
				Else

					Try
						Take_Action()
					Catch ex As Exception
						Dim my_error As String = "(MDS1001) " & ex.Message
						g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", my_error, False)
					Finally
						'release the sync point
						Interlocked.Exchange(m_iSharedSyncPoint, 0)
						' Both flags are released in Finally, so a throwing Take_Action cannot
						' leave this job or the other jobs locked out.
						Interlocked.Exchange(m_iSyncPoint, 0)
					End Try

				End If
			End If
		Else
			' A tick that arrives while the previous Take_Action still runs is dropped, not
			' queued.
			If Interlocked.CompareExchange(m_iSyncPoint, 1, 0) <> 0 Then
				Console.WriteLine(Now & " " & uID & " Attempt to Take_Action blocked by m_iSyncPoint")
				Exit Sub
			Else
				Try
					Take_Action()
				Catch ex As Exception
					Dim my_error As String = "(MDS1002) " & ex.Message
					g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", my_error, False)
				Finally
					'release the sync point
					Interlocked.Exchange(m_iSyncPoint, 0)
					' Stopping and restarting resets the countdown, so the next tick falls a full
					' interval after Take_Action finished. The Enabled check keeps a timer stopped
					' during Take_Action stopped.
					If m_Timer.Enabled Then
						Call StopTimer()
						Call StartTimer()
					End If
				End Try
			End If
		End If
	End Sub

	''' <summary>
	''' One processing step per tick. Each branch ends the tick with Exit Sub once it has done its
	''' part; later ticks pick up from the state left in the fields and the database rows.
	''' </summary>
	Public Sub Take_Action()

		' This function will contain the main processing code for the types of search that the deamon can perform
		Dim my_error As String
		Dim my_intermediate As String
		Dim bAllOK As Boolean

		Try
			' An empty sessionID means no login yet this session. The server is checked to be
			' alive, logged in to, and checked to permit the daemon, in that order. Any failure
			' pauses the task and ends the tick.
			If sessionID = "" Then
				'We haven't logged into Mascot yet, so do it now
				'check mascot is alive
				If IsServerAlive(task_mascot_url, "Mascot Daemon Engine") Then
					g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, " ", "Connected to Mascot server at " & task_mascot_url, False)
				Else
					g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", "(MDS1141) Mascot server at " & task_mascot_url & " is not functioning correctly.", False)
					Call PauseTask()
					Exit Sub
				End If
				'Login to Mascot
				If Not MascotLogin(task_mascot_url, MascotUserName, MascotPassword, MascotSecurityEnabled) Then
					'also, if we get an error here it could be because the server is unavailable
					Call PauseTask()
					Exit Sub
				Else
					If Not isDaemonPermitted(task_mascot_url, False) Then
						'if we get an error here it will be because Daemon is not permitted on this Mascot server
						Call PauseTask()
						Exit Sub
					End If
					Call SetMySpoof(task_mascot_url)

					' Remember what server version we are dealing with
					If Me.GetHttpDocWithLogin(task_mascot_url, "client.pl?" & "version", ServerVersion) Then
						' InStr gives the 1-based position p of "Version"; Right keeps Len - p - 7
						' characters, i.e. everything after the seven letters and one separator.
						' For "Version X", Len 9 and p 1 give 9 - 1 - 7 = 1, keeping "X".
						ServerVersion = Right(ServerVersion, Len(ServerVersion) - InStr(ServerVersion, "Version") - 7)
						' Trims trailing characters with codes below 33 (control characters and
						' spaces), such as a line ending on the reply.
						While AscW(Right(ServerVersion, 1)) < 33
							ServerVersion = Left(ServerVersion, Len(ServerVersion) - 1)
						End While
					End If


				End If
			End If

			'theoretically one of these should be set...
			'if searching is in progress, report on the status of the search
			'convert the peaklists if we're processing
			'submit search if importing done
			'update the files table if monitoring
			If my_job_searching Then
				' A job already in flight is serviced first. Searching and quantitation always end
				' the tick. Processing and generic import fall through to submission only when
				' their service call returns True.
				SearchRunning()
				Exit Sub

			ElseIf my_job_processing Then
				If Not ServiceDistiller() Then Exit Sub

			ElseIf my_job_quanting Then
				DistillerQuantitateService()
				Exit Sub

			ElseIf my_job_import_generic Then
				If Not ServiceGeneric() Then Exit Sub

			Else
				' While next_class_action is still in the future, only "after" tasks do work here:
				' they wait for the task named in start_after, then respace their file rows. Every
				' other schedule type ends the tick.
				If next_class_action > Now Then
					'sort out backlog of files in follower tasks
					If my_schedule_type = "after" Then

						' Don't start searching files until other task is completed
						Dim start_after_parts As String()
						start_after_parts = Split(start_after, " ")
						Dim TaskTab As DaemonTaskTable
						Dim myTask As DaemonTaskRow
						Dim FileTab As DaemonFileTable
						Dim MyRow As DaemonFileRow
						Dim rowIndex As Integer

						Using _dbc As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
							TaskTab = New DaemonTaskTable(_dbc)
							'refetch the specified task from the database to ensure that it is up to date (check the status)
							myTask = TaskTab.GetTask(Convert.ToInt32(start_after_parts(0)))
							If myTask.task_status = "running" Or myTask.task_status = "paused" Then Exit Sub

							FileTab = New DaemonFileTable(_dbc, uID)
							FileTab.SortString = "next_action asc"
							FileTab.Reload()

							rowIndex = 0
							For Each MyRow In FileTab

								With MyRow
									' rowIndex/1800/24 days is rowIndex*2 seconds. Rows fetched in
									' next_action order are spaced 0, 2, 4 ... seconds from now,
									' so their order is kept. For example, the fourth row gets now
									' + 6 s.
									.next_action = DateTime.FromOADate(Now.ToOADate + ((rowIndex / 1800) / 24))
									rowIndex += 1
								End With

								' Stops at the first failed update. The remaining rows are left
								' unchanged and the start time and next_class_action are not set,
								' so the next tick repeats the whole respacing.
								If Not TryToUpdateRow(FileTab, MyRow) Then Exit Sub

							Next

							TaskTab.SetTaskStartTime(uID, Now)
						End Using

						next_class_action = Now

					Else
						Exit Sub
					End If

				End If


				If FirstTime Then 'the first time this is called...

					If Not Housekeeping() Then Exit Sub

					'prior to all other actions...
					If Not ExternalProcess("PreTask", "", "", "") Then
						PleasePause = False
						Call PauseTask()
						Exit Sub
					End If
				End If

				' Each prep step chooses the next file and returns False when there is nothing to
				' do. For batch tasks that is the end of the task. Merging runs once at that
				' point: merge_data_files is cleared so the following tick reaches TaskComplete.
				Select Case my_schedule_type
					Case "monitor"
						If MonitorPrep() = False Then Exit Sub
					Case "follower"
						If FollowerPrep() = False Then Exit Sub
					Case Else
						If BatchPrep() = False Then
							If merge_data_files Then
								If MergeDataFiles() Then
									merge_data_files = False
									Exit Sub
								End If
							End If
							Call TaskComplete()
							Exit Sub
						End If
				End Select

				' A prep step can move next_class_action forward, deferring the file to a later
				' tick.
				If next_class_action > Now Then Exit Sub

				' Set filename params again - we don't save these from the previous session 
				' Start of ProcessCycle

				Call PrepDataPathParams()

				'Create new data file entry if required.
				If merge_data_files = False Or (merge_data_files And GetFieldOrDefault(t_CurrentFile.mascot_task_id, "") <> "") Then

					' A positive result_number reloads the existing row. Otherwise a new row is
					' inserted and its number written back to the file row, so later ticks and
					' restarts reuse it instead of adding another.
					If GetFieldOrDefault(t_CurrentFile.result_number, 0) > 0 Then
						Using _dbc As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
							t_CurrentResult = (New DaemonResultTable(_dbc)).GetResultNumber(t_CurrentFile.result_number.Value)
						End Using

					Else

						With t_CurrentResult

							.task_UID = uID
							.input_data_file = UNCPath.GetUNCPath(my_data_path).UNCName
							' dtYearZero marks the result as not yet submitted or returned.
							.returned = dtYearZero
							.submitted = dtYearZero
							If auto_print Then
								.auto_print = True
							Else
								.auto_print = False
							End If

						End With

						Using _dbc As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
							If TryToAddNew(New DaemonResultTable(_dbc), t_CurrentResult) <> 0 Then
								t_CurrentFile.result_number = t_CurrentResult.result_number
								If Not TryToUpdateRow(New DaemonFileTable(_dbc, uID), t_CurrentFile) Then
									g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Unable to update row in files table", t_CurrentResult)
									PleasePause = False
									Call PauseTask()
									Exit Sub
								End If
							Else
								g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Unable to add row to results table", False)
								PleasePause = False
								Call PauseTask()
								Exit Sub
							End If
						End Using
					End If


				End If

				' A stored mascot_task_id means the search was submitted in an earlier session.
				' The job switches to searching mode and restores the title from file_comment, so
				' the next tick goes straight to SearchRunning.
				If (GetFieldOrDefault(t_CurrentFile.mascot_task_id, "") <> "") Then

					'search has previously been submitted before the daemon restarted. we will require the search title later when parsing the peaklist. This is off-key

					' Reset this in case it was left set
					merge_data_files = False
					'set up a "re-start" 
					my_job_searching = True
					my_search_title = GetFieldOrDefault(t_CurrentFile.file_comment, "")
					' Must resync the rover file if we are re-starting the daemon mid search
					If File.Exists(rover_path) Then
						StatusInfo.TaskId = t_CurrentFile.mascot_task_id
					End If
					g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Search has already been submitted", t_CurrentResult)
					Exit Sub
				End If

				sFormat = ""
				' set up the peak list path (and any filters that are required)
				' If we are doing a repeat search (and require filtered queries) then set filtered_pkl path.
				my_intermediate = GetFieldOrDefault(t_CurrentFile.intermediate, "")
				If my_intermediate <> "" Then

					' An intermediate value starting with "--" is used as the upload body itself;
					' anything else is a file path, mapped through GetLocalName.
					If Left(my_intermediate, 2) = "--" Then
						upload_path = ""
						upload_content = my_intermediate
					Else
						upload_path = GetLocalName(my_intermediate)
						upload_content = ""
					End If
				Else
					Dim freeDiskGB As Double
					If import_filter <> "--- None ---" Then
						' Free bytes divided by 1024 three times gives GB. Below 5 GB only a
						' warning is logged and processing continues.
						freeDiskGB = (CDec(NativeHelpers.GetDiskFreeSpace(myAppDataPath)) / 1024 / 1024 / 1024)
						If (freeDiskGB < 5) Then
							g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, String.Format("{0} drive only has {1:0.##} Gb free space remaining.  Please ensure you have sufficient free space to complete the currently running tasks", DaemonHelpers.GetDrive(myAppDataPath), freeDiskGB), t_CurrentResult)
						End If
					End If

					Select Case import_filter
						Case "--- None ---"
							' String "> ''" is True for any non-empty path. A path under
							' peak_list_root forces the generic peak-list format in the
							' submission.
							If upload_path > "" Then

								If Left(upload_path, Len(peak_list_root)) = peak_list_root Then
									sFormat = "FORMAT=Mascot generic"
								End If

							Else
								upload_path = my_data_path
							End If
						Case "Mascot Distiller"
							If Not InitialiseDistiller() Then
								g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Pausing task because of Distiller problem", t_CurrentResult)
								PleasePause = False
								Call PauseTask()
								Exit Sub
							End If

							' Distiller entries are created once per file and their sample number
							' saved to the file row before importing, so a restart reuses them. A
							' True return from ImportDistiller means the import is still going and
							' the tick ends; otherwise the Distiller objects are released and
							' processing continues.
							If t_CurrentFile.sample_number Is Nothing Then
								t_CurrentFile.sample_number = CreateNewDistillerEntries()
								Using _dbc As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
									If Not TryToUpdateRow(New DaemonFileTable(_dbc, uID), t_CurrentFile) Then
										g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Pausing task because of a task database problem", t_CurrentResult)
										PleasePause = False
										Call PauseTask()
										Exit Sub
									End If
								End Using

							End If

							If t_CurrentFile.sample_number.Value <> 0 AndAlso upload_path = "" Then

								If ImportDistiller(t_CurrentFile.sample_number.Value) Then
									Exit Sub
								End If
								DestroyDistillerObjects()

							End If
						Case Else
							If upload_path = "" Then

								' A True return from ImportGeneric(-1) ends the tick, leaving the
								' import to be serviced by later ticks through ServiceGeneric.
								If ImportGeneric(-1) Then
									Exit Sub
								End If
							End If

					End Select

				End If
			End If

			' When merging, the file is not submitted on its own; its next_action is set to
			' dtYearZero and the tick ends.
			If merge_data_files Then

				t_CurrentFile.next_action = dtYearZero
				Using _dbc As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
					If Not TryToUpdateRow(New DaemonFileTable(_dbc, uID), t_CurrentFile) Then
						merge_data_files = False
						g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Pausing task because of a task database problem", t_CurrentResult)
						PleasePause = False
						Call PauseTask()
						Exit Sub
					End If
				End Using

				Exit Sub
			End If
			bAllOK = False
			If upload_content > "" Then
				bAllOK = True
			ElseIf upload_path > "" Then
				If (File.Exists(upload_path)) Then
					' Files of 3 bytes or fewer are treated as having no data.
					If (New FileInfo(upload_path).Length > 3) Then
						bAllOK = True
					End If
				End If
			End If

			'monitor tasks only
			If Not bAllOK Then
				If (GetFieldOrDefault(t_CurrentFile.intermediate, "")) <> "" Then
					'Keep retrying the same search. We may be doing tag replace or other conditional search
					g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1142) No queries selected for repeat search?", t_CurrentResult)
				Else
					Select Case import_filter
						Case "--- None ---"
							g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1143) Could not read data file, is it a text file?", t_CurrentResult)
						Case "Mascot Distiller"
							g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1144) No data from Mascot Distiller (check parameters)", t_CurrentResult)
						Case Else
							g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1145) No output from " & import_filter_description & " (check parameters)", t_CurrentResult)
					End Select
				End If
				t_CurrentFile.next_action = dtYearZero
				Using _dbc As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
					If Not TryToUpdateRow(New DaemonFileTable(_dbc, uID), t_CurrentFile) Then
						g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Pausing task because of a task database problem", t_CurrentResult)
						PleasePause = False
						Call PauseTask()
						Exit Sub
					End If
				End Using
				' no_data_delay is in seconds, converted to days for OADate arithmetic. For
				' example, 60 gives 60/3600/24 days, so the task resumes one minute later.
				next_class_action = DateTime.FromOADate(Now.ToOADate + no_data_delay / 3600 / 24)
				Exit Sub
			End If

			'Filter out stop masses ready for repeat searches
			If GetFieldOrDefault(t_CurrentFile.intermediate, "") = "" Then
				' Stop-mass filtering runs only for first-time PMF searches when the stop-mass
				' file exists. Uploads under 65536 bytes are read into memory and the path
				' cleared. Only in-memory content without "BEGIN IONS" is filtered, so larger
				' files are submitted unfiltered.
				If File.Exists(Path.Combine(myAppDataPath, "Mascot_Daemon_PMF_stop_masses.txt")) And UCase(sSearchParam) = "PMF" Then
					If (New FileInfo(upload_path).Length < 65536) Then
						upload_content = SlurpCompleteFile(upload_path)
						upload_path = ""
					End If
					If (upload_content > "" And Not upload_content.Contains("BEGIN IONS")) Then
						FilterOutStopMasses(upload_content)
					End If
				End If
			End If

			' The MIME body is built before the PreSearch command runs, and SubmitSearch is called
			' only if that command succeeds.
			MakeMime()

			' End of preformatting 
			If Not ExternalProcess("PreSearch", "", "", "") Then
				PleasePause = False
				Call PauseTask()
				Exit Sub
			End If
			SubmitSearch()

		Catch ex As Exception
			' Errors here are logged with Err.Number and Err.Description; the task is not paused,
			' so the next tick tries again.
			my_error = "(MDS1013) " & Err.Number & ": " & Err.Description
			g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, my_error, t_CurrentResult)
		End Try

	End Sub

#End Region

End Class
