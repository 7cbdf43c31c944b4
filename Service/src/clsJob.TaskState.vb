' Manages a daemon job's current result and its task state. It merges values into the current
' result row, exports search results over HTTP, and moves the task between running, paused,
' completed and cancelled. Each state change sets my_status, writes the same status to the task
' table over a new database connection, and logs an event. Completion and cancellation also stop
' and dispose the timer, log out any Mascot session, close the change-notification handle and
' remove the job from colJobs under the key "T" plus the control index. The remaining members
' expose job fields, and their setters accept only fixed values.
Imports MascotLib
Imports System.Threading
Imports System.IO
Imports MascotLib.Utilities
Imports MascotDataAccess

Partial Class clsJob

	''' <summary>
	''' Merges the supplied values into t_CurrentResult and then writes the whole row. An empty
	''' string or a negative number means "leave unchanged". For example, passing "", 1200, -1
	''' changes only hit_mass.
	''' </summary>
	Protected Sub HangOnStatus(ByRef strAccession As String, ByRef lngMass As Integer, ByRef lngScore As Integer, ByRef strDescription As String, ByRef strDatabase As String, ByRef strResultsurl As String)
		Dim errmsg As String

		With t_CurrentResult
			' Any non-empty string compares greater than "", so this check and the similar ones
			' below skip empty input.
			If strAccession > "" Then
				.accession = strAccession
			End If
			If lngMass >= 0 Then
				.hit_mass = lngMass
			End If
			If lngScore >= 0 Then
				.hit_score = lngScore
			End If
			If strDescription > "" Then
				' Left keeps at most 255 characters, and shorter text passes through unchanged.
				.title_text = Left(strDescription, 255)
			End If
			If strDatabase > "" Then
				.seq_database = Left(strDatabase, 255)
			End If
			' An "<error>" accession never stamps a result URL or returned time, even when a URL
			' is supplied.
			If strAccession <> "<error>" AndAlso strResultsurl > "" Then
				.result_url = strResultsurl
				.returned = Now
			End If
		End With

		Try
			' Each update opens its own connection, and Using disposes it even when the update
			' throws.
			Using conn As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
				TryToUpdateRow(New DaemonResultTable(conn), t_CurrentResult)
			End Using
		Catch ex As Exception
			' The failure is logged as MDS1189 with the result attached. The update is not
			' retried, and the exception is not passed on to the caller.
			errmsg = "(MDS1189) " & Err.Number & ": " & Err.Description
			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eError, _
				uID, task_label, my_data_file, errmsg, t_CurrentResult)
		End Try
	End Sub

	''' <summary>
	''' On success, export_path receives the downloaded file's path. On failure it keeps whatever
	''' value the caller passed in.
	''' </summary>
	Protected Sub ExportResults(ByVal resfile As String, ByRef export_path As String)
		Dim errRes As String = Nothing
		Dim strRequest As String = "export_dat_2.pl?file=" & resfile & "&"
		' A second copy of the query is built for logging, so the session ID is written to the log
		' only as ***.
		Dim strLogRequest As String = strRequest

		If sessionID <> "" And MascotSecurityEnabled Then
			strRequest = strRequest & "sessionID=" & sessionID & "&"
			strLogRequest = strLogRequest & "sessionID=***&"
		End If
		' The export fields come last, giving a query such as file=F&sessionID=S&fields.
		strRequest &= export_fields
		strLogRequest &= export_fields

		Dim http As HttpRequestResponse
		g_Log.AddEvent( _
			MascotLib.MascotLog.eEventLevel.eInformation, _
			uID, task_label, my_data_file, "Calling " & task_mascot_url & strLogRequest, t_CurrentResult)
		http = New HttpRequestResponse("", task_mascot_url & strRequest, "Mascot Daemon Engine")

		Try
			' The response is saved under the "export" location derived from my_data_path, and
			' errRes receives any error text the request reports.
			export_path = http.SendRequestMime(MungFilePath(my_data_path, "export"), errRes, resfile)
			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eInformation, _
				uID, task_label, my_data_file, "Exported search results to " & export_path, t_CurrentResult)
		Catch ex As Exception
			' When the request failed without filling errRes, the exception message is logged
			' instead.
			If errRes = "" Then
				errRes = ex.Message
			End If
			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eError, _
				uID, task_label, my_data_file, "(MDS1181) Export of search results failed: " & errRes, t_CurrentResult)
		End Try
	End Sub

	Protected Sub TaskComplete()
		Console.WriteLine(Now & " " & uID & " Enter TaskComplete")

		my_status = "completed"

		Dim errmsg As String = Nothing

		Try
			StopTimer()
			m_Timer.Dispose()

			Using conn As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
				Dim table As New DaemonTaskTable(conn)
				table.SetTaskStatus(uID, "completed")
			End Using

			' When the PostTask process fails, the task is paused instead. Exit Sub then skips the
			' completion log, the session logout and the removal from colJobs.
			If Not ExternalProcess("PostTask", "", "", "") Then
				PleasePause = False
				PauseTask()
				Exit Sub
			End If

			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eInformation, _
				uID, task_label, " ", "Task completed")

			' Logging out ends the Mascot session that was opened for this task.
			If sessionID <> "" And MascotSecurityEnabled Then
				Dim strMascotURL As String = task_mascot_url & "login.pl?display=nothing&onerrdisplay=nothing&" & _
								   "action=logout&sessionID=" & sessionID

				Utilities.GetHttpDocWrapper(strMascotURL, True, errmsg, "Mascot Daemon Engine")
			End If

			If hWatched Then
				FindCloseChangeNotification(hWatched)
			End If
		Catch ex As Exception
			errmsg = "(MDS1020) " & Err.Number & ": " & Err.Description
			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eError, _
				uID, task_label, " ", errmsg)
		End Try

		' Spins until it can claim the shared sync point. CompareExchange writes 1 only when the
		' value is 0 and returns the old value, so the loop retries every second while another
		' thread holds it.
		Do Until Interlocked.CompareExchange(Service1.g_iServiceSyncPoint, 1, 0) = 0
			Thread.Sleep(1000)
		Loop
		Try
			colJobs.Remove("T" & CStr(my_control_index))
		Catch ex As Exception
			' don't do anything if it fails; most likely because job
			' for some reason is not in the collection
		Finally
			' Finally releases the sync point even when Remove throws, so other threads are not
			' left waiting.
			Interlocked.Exchange(Service1.g_iServiceSyncPoint, 0)
		End Try
	End Sub

	''' <summary>
	''' Stops the timer without disposing it, which leaves the job in colJobs and able to be
	''' resumed.
	''' </summary>
	Public Sub PauseTask()
		' This job will stop immediately
		Dim errmsg As String
		Try
			StopTimer()
			my_status = "paused"
			Using conn As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
				Dim table As New DaemonTaskTable(conn)
				table.SetTaskStatus(uID, "paused", Nothing, "OK")
			End Using

			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eInformation, _
				uID, task_label, " ", "Task paused", t_CurrentResult)

		Catch ex As Exception
			errmsg = "(MDS1022) : " & ex.Message
			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eError, _
				uID, task_label, " ", errmsg)
		End Try

	End Sub

	''' <summary>
	''' The database status is written before the timer restarts. If the write or the log throws,
	''' StartTimer is skipped even though my_status already says "running".
	''' </summary>
	Public Sub ResumeTask()
		Dim errmsg As String
		Try

			my_status = "running"
			Using conn As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
				Dim table As New DaemonTaskTable(conn)
				table.SetTaskStatus(uID, "running", Nothing, "OK")
			End Using

			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eInformation, _
				uID, task_label, " ", "Task resumed by user")

			StartTimer()

		Catch
			errmsg = "(MDS1023) " & Err.Number & ": " & Err.Description
			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eError, _
				uID, task_label, " ", errmsg)
		End Try

	End Sub

	''' <summary>
	''' Unlike TaskComplete, this runs no PostTask process. An exception at any step skips the steps
	''' after it, including removal from colJobs.
	''' </summary>
	Public Sub CancelTask()

		my_status = "cancelled"

		Dim errmsg As String = Nothing

		Try
			StopTimer()
			m_Timer.Dispose()

			Using conn As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
				Dim table As New DaemonTaskTable(conn)
				table.SetTaskStatus(uID, "cancelled", Nothing, "OK")
			End Using

			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eInformation, _
				uID, task_label, " ", "Task cancelled by user")

			If sessionID <> "" And MascotSecurityEnabled Then
				Dim strMascotURL As String = task_mascot_url & "login.pl?display=nothing&onerrdisplay=nothing&" & _
								   "action=logout&sessionID=" & sessionID

				Utilities.GetHttpDocWrapper(strMascotURL, True, errmsg, "Mascot Daemon Engine")
			End If

			If hWatched Then
				FindCloseChangeNotification(hWatched)
			End If

			colJobs.Remove("T" & CStr(my_control_index))

		Catch ex As Exception
			errmsg = "(MDS1024) " & Err.Number & ": " & Err.Description
			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eError, _
				uID, task_label, " ", errmsg)
		End Try

	End Sub

	Public ReadOnly Property Created() As DateTime
		Get
			Return my_created
		End Get
	End Property

	Public ReadOnly Property Control_index() As Int16
		Get
			Return my_control_index
		End Get
	End Property

	Public ReadOnly Property Job_searching() As Boolean
		Get
			Return my_job_searching
		End Get
	End Property

	Public ReadOnly Property Job_processing() As Boolean
		Get
			Return my_job_processing
		End Get
	End Property

	Public ReadOnly Property Job_quanting() As Boolean
		Get
			Return my_job_quanting
		End Get
	End Property

	Public ReadOnly Property Job_import_generic() As Boolean
		Get
			Return my_job_import_generic
		End Get
	End Property

	Public ReadOnly Property Data_file() As String
		Get
			Return my_data_file
		End Get
	End Property

	Public ReadOnly Property Data_path() As String
		Get
			Return my_data_path
		End Get
	End Property

	Public ReadOnly Property Search_title() As String
		Get
			Return my_search_title
		End Get
	End Property

	Public Property schedule_type() As String
		Get
			Return my_schedule_type
		End Get
		Set(ByVal Value As String)
			' Values outside the listed five are ignored, and the previous schedule type is kept.
			Select Case Value
				Case "now"
					my_schedule_type = "now"
				Case "timed"
					my_schedule_type = "timed"
				Case "after"
					my_schedule_type = "after"
				Case "monitor"
					my_schedule_type = "monitor"
				Case "follower"
					my_schedule_type = "follower"
			End Select
		End Set
	End Property

	Public Property fu_interval() As String
		Get
			Return my_fu_interval
		End Get
		Set(ByVal Value As String)
			' Any unit other than these four leaves the interval unchanged.
			Select Case Value
				Case "minutes"
					my_fu_interval = "minutes"
				Case "hours"
					my_fu_interval = "hours"
				Case "days"
					my_fu_interval = "days"
				Case "weeks"
					my_fu_interval = "weeks"
			End Select
		End Set
	End Property

	Public Property Status() As String
		Get
			Return my_status
		End Get
		Set(ByVal Value As String)
			' An unrecognised status is ignored, so my_status keeps its last value.
			Select Case Value
				Case "running"
					my_status = "running"
				Case "paused"
					my_status = "paused"
				Case "completed"
					my_status = "completed"
				Case "cancelled"
					my_status = "cancelled"
				Case "new"
					my_status = "new"
			End Select
		End Set
	End Property

	Public Property Peak_list_cache() As String
		Get
			Return my_peak_list_cache
		End Get
		Set(ByVal Value As String)
			my_peak_list_cache = Value
		End Set
	End Property

	''' <summary>
	''' Rebuilds tag_list from scratch. Each entry holds a tag and its value joined by a null
	''' character.
	''' </summary>
	Protected Sub MakeTags()
		Try
			tag_list = New Collection
			tag_list.Add("<taskname>" & vbNullChar & task_label)
			tag_list.Add("<parameters>" & vbNullChar & parameter_set)
			tag_list.Add("<localhost>" & vbNullChar & myComputerName)
			tag_list.Add("<localuser>" & vbNullChar & myUserName)
			tag_list.Add("<msm_user_name>" & vbNullChar & msm_user_name)
			' These tags read spoofable(0). If that element is missing, the exception ends the
			' build early, and tag_list holds only the entries added so far.
			tag_list.Add("<mascot_user_id>" & vbNullChar & spoofable(0).user_id)
			tag_list.Add("<mascot_user_name>" & vbNullChar & spoofable(0).user_name)
			tag_list.Add("<mascot_user_full_name>" & vbNullChar & spoofable(0).user_full_name)
			tag_list.Add("<mascot_user_email>" & vbNullChar & spoofable(0).user_email)
			' The task directory is peak_list_root combined with "uID task_label". For example,
			' uID 42 and label "Run" give root\42 Run.
			tag_list.Add("<task_directory>" & vbNullChar & Path.Combine(peak_list_root, String.Format("{0} {1}", uID, task_label)))
		Catch
			Dim errmsg As String = "(MDS1028) " & Err.Number & ": " & Err.Description
			g_Log.AddEvent( _
				MascotLib.MascotLog.eEventLevel.eError, _
				uID, task_label, " ", errmsg)
		End Try
	End Sub

End Class
