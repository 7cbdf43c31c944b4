Imports System.Configuration.Install
Imports System.ServiceProcess
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports MascotLib
Imports MascotDataAccess
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Ipc
Imports System.Security.Principal
Imports System.Security.AccessControl

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Service1
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' Seconds between timer ticks; OnStart replaces the default of 60 with the TaskCheckInterval
    ''' preference and multiplies by 1000 for the timer. A stored value must fit a Short.
    ''' </summary>
    Private task_check_interval As Short = 60
    ''' <summary>
    ''' Kept so OnStop can unregister the IPC channel that OnStart registered; it stays Nothing if
    ''' the channel was never built.
    ''' </summary>
    Private m_ipcCh As IChannel = Nothing
    ''' <summary>
    ''' Set at the start of OnStart; until then the Service property returns Nothing.
    ''' </summary>
    Private Shared g_ServiceObj As Service1 = Nothing
    ''' <summary>
    ''' Cache for RunningAsService: Nothing until its first read, then fixed for the life of the
    ''' process.
    ''' </summary>
    Private Shared g_bRunningAsService As Boolean?
    ''' <summary>
    ''' 0 when no tick is running, 1 while one is; tmrRefresh_Tick claims and releases it with
    ''' Interlocked calls.
    ''' </summary>
    Public Shared g_iServiceSyncPoint As Integer = 0
    ''' <summary>
    ''' Holds the frmSvc window in console mode only and stays Nothing under the service manager; it
    ''' is typed Object, so Show, DoEvents and Close are late-bound calls.
    ''' </summary>
    Private Shared m_frm As Object = Nothing
    ''' <summary>
    ''' Keeps Main's console loop running; StopService clears it.
    ''' </summary>
    Private Shared g_bSleep As Boolean = True
    ''' <summary>
    ''' Both mutexes are held in Shared fields so their handles stay referenced for as long as the
    ''' console loop runs.
    ''' </summary>
    Private Shared g_GlobalMutex As System.Threading.Mutex = Nothing
    Private Shared g_LocalMutex As System.Threading.Mutex = Nothing

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ' Utility property to return the instantiated service, so objects can call:
    ' Service1.Service.something(...)
    Public Shared ReadOnly Property Service() As Service1
        Get
            ' Returns Nothing if OnStart has not run yet.
            Service = g_ServiceObj
        End Get
    End Property
    Public Shared ReadOnly Property RunningAsService() As Boolean
        Get
            ' True only when GetRunAsService says so and -debug is absent. CmdArgs must already be
            ' filled, which Main does before its first read, or the -debug check sees nothing.
            If Not g_bRunningAsService.HasValue Then
                g_bRunningAsService = MascotServiceHelper.GetRunAsService() And
                                      Not modGlobal.IsCmdArgSet(modGlobal.CmdArgs, "-debug")
            End If
            Return g_bRunningAsService.Value
        End Get
    End Property
    ' Event handler methods
    Protected Overrides Sub OnStart(ByVal args() As String)
        ' Set before anything else, so Service returns this instance even if startup stops early.
        g_ServiceObj = Me

        ' When NeedToExit reports true, this process stops before it creates the log, the IPC
        ' channel or the timer.
        If Utilities.NeedToExit("MascotDaemonEngine", Process.GetCurrentProcess().Id) Then
            ' The message box appears only in console mode, where there is a desktop user to see
            ' it.
            If Not RunningAsService Then
                MessageBox.Show("An instance of Mascot Daemon Engine is already running on this PC." & vbNewLine & vbNewLine &
                                "Multiple instances are not allowed." & vbNewLine & vbNewLine &
                                "If you are trying to install or uninstall the service, close the other instance.",
                                "Mascot Daemon", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' RunningAsService was read just above, so the cached flag has a value here. As a
            ' service the process exits; on the console the flag clears, so Main's loop ends at
            ' once and calls OnStop.
            StopService()
            Return
        End If

        ' The window is created only in console mode; Main's loop keeps it responsive through
        ' DoEvents.
        If Not RunningAsService Then
            m_frm = New frmSvc
            m_frm.Show()
        End If

        'Create the log which will be used for both console and service
        g_Log = New MascotLog(False)
        ' The log must be open before the first AddEvent below.
        g_Log.Open(IO.FileAccess.Write)

        ' Version info to start log, so users can double-check the latest release is running.
        ' This info is also in frmabout, but log files are easier to gather when debugging.
        Dim architecture = "32-bit"
        If Environment.Is64BitProcess Then architecture = "64-bit"

        g_Log.AddEvent("----------------------------------------------------- Mascot Daemon engine Start Up -----------------------------------------------------", False)
        ' The revision part is logged only when it is above 0, so a build with revision 0 shows
        ' just major.minor.build and the bitness.
        If My.Application.Info.Version.Revision > 0 Then
            g_Log.AddEvent("Mascot Daemon engine version {0}.{1}.{2}.{3} ({4})",
                           False,
                           My.Application.Info.Version.Major, My.Application.Info.Version.Minor,
                           My.Application.Info.Version.Build, My.Application.Info.Version.Revision, architecture)
        Else
            g_Log.AddEvent("Mascot Daemon engine version {0}.{1}.{2} ({3})",
                           False,
                           My.Application.Info.Version.Major, My.Application.Info.Version.Minor,
                           My.Application.Info.Version.Build, architecture)
        End If
        ' Add a new remoting channel for access to the service object
        ' Do not lock this down in MascotRemoteSvcHost.exe.config because the service runs as SYSTEM
        ' and will not have read access to the config file in the admin's home folder
        Try
            ' Binary formatters are used on both sides, so clients need matching binary sinks.
            Dim clientProvider As New BinaryClientFormatterSinkProvider
            Dim serverProvider As New BinaryServerFormatterSinkProvider

            ' The world SID is turned into its account name on this machine, because
            ' authorizedGroup takes a group name rather than a SID; this lets processes under any
            ' account connect.
            Dim sid As New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing)
            Dim user As New NTAccount(sid.Translate(GetType(NTAccount)).ToString())

            Dim optionsDictionary As IDictionary = New Hashtable()
            ' The pipe name that clients must use together with the object URI registered below.
            optionsDictionary("portName") = "MascotDaemonServer"
            optionsDictionary("authorizedGroup") = user.Value

            ' Creating the channel with a portName makes it listen for incoming calls.
            m_ipcCh = New IpcChannel(optionsDictionary, clientProvider, serverProvider)

            ' This registers the 'default' ipc channel used by ServiceInterCommunication.InterProcObject
            ChannelServices.RegisterChannel(m_ipcCh, False)
            ' Singleton mode means one ServiceInterCommunication instance answers calls from every
            ' client.
            RemotingConfiguration.RegisterWellKnownServiceType(GetType(ServiceInterCommunication), "MascotDaemonServiceRemote", WellKnownObjectMode.Singleton)
        Catch
            ' A failure here is only logged, and startup goes on without IPC. m_ipcCh may still be
            ' set if registration failed after construction, which OnStop allows for by wrapping
            ' the unregister in Try.
            g_Log.AddEvent(MascotLog.eEventLevel.eError, 0, "", "",
                           "(MDS1106) Failed to register Mascot Daemon Service for IPC", False)
        End Try
        myUserName = Environment.UserName
        myComputerName = Environment.MachineName
        Dim MyLocalName As String = GetLocalName(DirSepChar & DirSepChar & myComputerName)
        Using prefs As New PreferenceStore(PreferenceStore.eArea.eGlobal, "Preferences", False)
            Dim ti_string = prefs.GetValue("TaskCheckInterval")
            If Not ti_string Is Nothing Then
                ' A value that is not numeric, or does not fit a Short, throws here and leaves
                ' OnStart before the timer is enabled.
                task_check_interval = CInt(ti_string)
            End If
            Dim ep_string = prefs.GetValue("EnginePriority")
            If Not ep_string Is Nothing Then
                ' 0, 1 and 2 map to Normal, BelowNormal and Idle; any other number leaves the
                ' process priority unchanged.
                Select Case CInt(ep_string)
                    Case 0
                        Process.GetCurrentProcess().PriorityClass = ProcessPriorityClass.Normal
                    Case 1
                        Process.GetCurrentProcess().PriorityClass = ProcessPriorityClass.BelowNormal
                    Case 2
                        Process.GetCurrentProcess().PriorityClass = ProcessPriorityClass.Idle
                End Select
            End If
        End Using
        ' With the default of 60, the interval is 60000 ms.
        tmrRefresh.Interval = task_check_interval * 1000
        ' The first tick comes one full interval later. Because TaskIndex is still 0, it runs
        ' DoInitialisation, and each later tick retries until that succeeds.
        tmrRefresh.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebuilds colJobs from the task table after DoInitialisation has reset colJobs and set
    ''' TaskIndex to 1. Each local running or paused task gets a job object with the row's settings
    ''' copied in. Any exception ends the loop and is logged as MDS1007, and jobs added before it
    ''' stay in colJobs.
    ''' </summary>
    Private Sub ReloadJobs()
        Try
            Dim oClsJob As Object
            ' One connection serves the whole reload and is disposed when the loop ends or throws.
            Using MascotConnection = New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                Dim daemon_tasks As New DaemonTaskTable(MascotConnection)
                daemon_tasks.Reload()
                For Each job As DaemonTaskRow In daemon_tasks
                    ' A "Pending" response with no request left behind is what a pause that never
                    ' completed leaves.
                    If GetFieldOrDefault(job.action_response, "") = "Pending" And GetFieldOrDefault(job.action_request, "") = "" Then
                        ' Clean up action response if service terminated in the meanwhile
                        ' This should never happen: action_response is reset after requested action
                        job.action_response = ""
                    End If
                    ' Rows with status "new" pass this test, but the checks below also require
                    ' running or paused, so new tasks get no job here; they start only through a
                    ' Run request handled by RunNewTask.
                    If job.task_status = "running" Or job.task_status = "paused" Or job.task_status = "new" Then
                        If job.IsLocalTask(False) Then
                            ' Converting the nullable task_UID to Integer throws if the column is
                            ' empty, which sends the whole reload to the MDS1007 handler.
                            Dim uID As Integer = job.task_UID
                            Dim task_status As String = job.task_status
                            Dim task_label As String = job.task_label
                            Dim parameter_set As String = job.parameter_set
                            Dim auto_print As Boolean = GetFieldOrDefault(job.auto_print, False)
                            If job.IsLocalTask(False) And (task_status = "running" Or task_status = "paused") Then
                                ' The cache folder is named "<uID> <label>" under peak_list_root,
                                ' so task 12 labelled "Run A" uses "12 Run A"; RunNewTask and
                                ' Peak_list_cache below build the same name.
                                Dim peaklistcache As Object = Path.Combine(peak_list_root, uID & " " & task_label)
                                If Not (Directory.Exists(peaklistcache)) Then
                                    'ensure that there is a local cache
                                    Dim e As Exception = Nothing
                                    ' Creation errors are swallowed on purpose; the Exists check
                                    ' that follows decides the outcome.
                                    Try
                                        Directory.CreateDirectory(peaklistcache)
                                    Catch e
                                    End Try
                                    If Not (Directory.Exists(peaklistcache)) Then
                                        'can't save files in the cache - so fail this task
                                        job.task_status = "cancelled"
                                        task_status = "cancelled"
                                        daemon_tasks.Update(job)
                                        g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", "(MDS1174) Unable to create peak list cache folder " & peaklistcache, False)
                                    End If
                                End If
                            End If
                            If job.IsLocalTask(False) And (task_status = "running" Or task_status = "paused") Then
                                If DistillerAvailable Then
                                    ' The job class depends only on DistillerAvailable, not on the
                                    ' task's own import filter.
                                    oClsJob = New clsDistillerJob
                                Else
                                    oClsJob = New clsJob
                                End If

                                ' Keys run "T1", "T2" and so on. Collection.Add throws on a
                                ' duplicate key, so TaskIndex only ever goes up.
                                colJobs.Add(oClsJob, "T" & CStr(TaskIndex))
                                TaskIndex = TaskIndex + 1
                                ' A paused task, or one with a Pause request waiting, has its
                                ' timer stopped before any settings are copied in.
                                If task_status = "paused" Or GetFieldOrDefault(job.action_request, "") = "Pause" Then
                                    oClsJob.StopTimer()
                                End If
                                If task_status = "running" Then
                                    g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, " ", "Resuming running task", False)
                                End If
                                ' Each nullable column falls back to a fixed default, for example
                                ' fu_interval "days", fu_number 1 and fu_task "--- None ---";
                                ' RunNewTask uses the same defaults.
                                oClsJob.follow_up = GetFieldOrDefault(job.follow_up, CShort(0))
                                oClsJob.fu_discard = GetFieldOrDefault(job.fu_discard, False)
                                oClsJob.fu_interval = GetFieldOrDefault(job.fu_interval, "days")
                                oClsJob.fu_move = GetFieldOrDefault(job.fu_move, False)
                                oClsJob.fu_number = GetFieldOrDefault(job.fu_number, 1)
                                oClsJob.fu_repeat = GetFieldOrDefault(job.fu_repeat, False)
                                oClsJob.fu_score = GetFieldOrDefault(job.fu_score, 0)
                                oClsJob.fu_task = GetFieldOrDefault(job.fu_task, "--- None ---")
                                oClsJob.import_filter = GetFieldOrDefault(job.import_filter, "--- None ---")
                                oClsJob.filter_options = GetFieldOrDefault(job.filter_options, "")
                                oClsJob.filter_fields = GetFieldOrDefault(job.filter_fields, "")
                                oClsJob.export_fields = GetFieldOrDefault(job.export_fields, "")
                                ' The monitor folder is passed through GetLocalName before the job
                                ' gets it.
                                oClsJob.monitor_directory = GetLocalName(GetFieldOrDefault(job.monitor_directory, ""))
                                oClsJob.monitor_filename = GetFieldOrDefault(job.monitor_filename, "*.*")
                                oClsJob.new_files_only = GetFieldOrDefault(job.new_files_only, False)
                                oClsJob.sub_directories = GetFieldOrDefault(job.sub_directories, False)
                                oClsJob.merge_data_files = GetFieldOrDefault(job.merge_data_files, False)
                                oClsJob.search_priority = GetFieldOrDefault(job.search_priority, CShort(0))
                                ' When parameters come from files, parameter_set is a path mapped
                                ' by GetLocalName; otherwise it is a label that RunNewTask checks
                                ' in DaemonParamsTable.
                                If g_bparametersFromFile Then
                                    'use local file name
                                    oClsJob.parameter_set = GetLocalName(parameter_set)
                                Else
                                    'use remote file name as it is in the database
                                    oClsJob.parameter_set = parameter_set
                                End If
                                oClsJob.schedule_type = job.schedule_type
                                ' start_time must be set for running and paused rows; an empty
                                ' value throws here and ends the reload.
                                oClsJob.start_time = job.start_time.Value
                                oClsJob.Status = task_status
                                oClsJob.task_label = task_label
                                oClsJob.uID = uID
                                oClsJob.Peak_list_cache = Path.Combine(peak_list_root, uID & " " & task_label)
                                oClsJob.auto_print = auto_print
                                oClsJob.start_after = GetFieldOrDefault(job.start_after, "")
                                ' The task gets the URL from getMascotUrl for its parameter set.
                                ' The > "" test is false for both Nothing and an empty string, and
                                ' in that case default_mascot_url is used.
                                Dim mascot_url = getMascotUrl(parameter_set)
                                If mascot_url > "" Then
                                    oClsJob.task_mascot_url = mascot_url
                                Else
                                    oClsJob.task_mascot_url = default_mascot_url
                                End If
                                oClsJob.mascot_user_id = job.mascot_user_id
                                oClsJob.sessionID = ""
                                oClsJob.pre_task_command = GetFieldOrDefault(job.pre_task_command, "")
                                oClsJob.pre_task_wait = GetFieldOrDefault(job.pre_task_wait, False)
                                oClsJob.pre_task_halt = GetFieldOrDefault(job.pre_task_halt, False)
                                oClsJob.pre_search_command = GetFieldOrDefault(job.pre_search_command, "")
                                oClsJob.pre_search_wait = GetFieldOrDefault(job.pre_search_wait, False)
                                oClsJob.pre_search_halt = GetFieldOrDefault(job.pre_search_halt, False)
                                oClsJob.post_search_command = GetFieldOrDefault(job.post_search_command, "")
                                oClsJob.post_search_wait = GetFieldOrDefault(job.post_search_wait, False)
                                oClsJob.post_search_halt = GetFieldOrDefault(job.post_search_halt, False)
                                oClsJob.post_task_command = GetFieldOrDefault(job.post_task_command, "")
                                oClsJob.post_task_wait = GetFieldOrDefault(job.post_task_wait, False)
                                oClsJob.post_task_halt = GetFieldOrDefault(job.post_task_halt, False)
                                ' A waiting Pause request also calls PauseTask, after every
                                ' setting is in place.
                                If GetFieldOrDefault(job.action_request, "") = "Pause" Then oClsJob.PauseTask()
                            End If
                        End If
                    End If
                Next job
            End Using
        Catch e As Exception
            Dim ErrMsg As String = "(MDS1007) " & e.Message
            g_Log.AddEvent(MascotLog.eEventLevel.eError, 0, " ", " ", ErrMsg, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each tick either finishes initialisation or reads the request queue and dispatches Run,
    ''' Pause, Resume and Cancel requests to RunNewTask or to the matching job in colJobs.
    ''' </summary>
    Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrRefresh.Elapsed
        ' System.Timers.Timer raises Elapsed on pool threads, so a slow tick can overlap the next
        ' one. CompareExchange sets the flag to 1 only if it was 0, so a tick that finds 1 returns
        ' at once.
        If Interlocked.CompareExchange(g_iServiceSyncPoint, 1, 0) <> 0 Or ShuttingDown Then
            Return 'make sure multiple Tick events cannot clash
        End If
        Try
            ' Exit Sub still runs the Finally block, so the flag is released after each
            ' initialisation attempt.
            If TaskIndex = 0 Then
                DoInitialisation()
                Exit Sub
            End If
            If ShuttingDown Then Exit Sub
            'Setup a connection
            Using MascotConnection = New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                'Setup the table
                Dim job_tasks As New DaemonTaskTable(MascotConnection)
                Dim req_tasks As DaemonTaskTable
                ' Two tables are filled with the same queue query: the loop reads rows from
                ' job_tasks, and every response is written through req_tasks.Update.
                job_tasks.GetRequestQueueTasks()
                req_tasks = New DaemonTaskTable(MascotConnection)

                req_tasks.GetRequestQueueTasks()
                For Each req_task As DaemonTaskRow In job_tasks
                    Dim oClsJob As Object
                    With req_task
                        ' A row with no request becomes "", and it and any unknown request match
                        ' no case and are left alone.
                        Select Case GetFieldOrDefault(.action_request, "")
                            Case "Run"
                                RunNewTask(req_task)
                            Case "Pause"
                                If .task_status = "running" Then
                                    For Each oClsJob In colJobs
                                        ' A job matches on both uID and task_label; Exit For stops
                                        ' at the first match.
                                        If oClsJob.uID = .task_UID.Value And oClsJob.task_label = .task_label Then
                                            ' A job that is busy searching, processing,
                                            ' quantitating or importing cannot stop at once. It is
                                            ' flagged with PleasePause, the response becomes
                                            ' "Pending", and the request is cleared so the next
                                            ' tick does not handle it again.
                                            If oClsJob.Job_searching Or oClsJob.Job_processing Or oClsJob.Job_quanting Or oClsJob.Job_import_generic Then
                                                g_Log.AddEvent(MascotLog.eEventLevel.eInformation, oClsJob.uID, oClsJob.task_label, " ", "Pause pending", False)
                                                oClsJob.PleasePause = True
                                                .action_request = Nothing
                                                .action_response = "Pending"
                                                req_tasks.Update(req_task)
                                            Else
                                                ' An idle job pauses immediately, and this branch
                                                ' writes no row.
                                                oClsJob.PauseTask()
                                            End If
                                            Exit For
                                        End If
                                    Next
                                Else
                                    .action_request = Nothing
                                    .action_response = "Error 9009: Attempt to pause a task which is not running"
                                    req_tasks.Update(req_task)
                                End If
                            Case "Resume"
                                ' Resume is accepted only for paused rows; any other status gets
                                ' error 9010.
                                If .task_status = "paused" Then
                                    For Each oClsJob In colJobs
                                        If oClsJob.uID = .task_UID.Value And oClsJob.task_label = .task_label Then
                                            oClsJob.ResumeTask() 'specify job to process
                                            Exit For
                                        End If
                                    Next
                                Else
                                    .action_request = Nothing
                                    .action_response = "Error 9010: Attempt to resume a task which is not paused"
                                    req_tasks.Update(req_task)
                                End If
                            Case "Cancel"
                                'DaemonTaskTable Status is 'paused'. Job exists in colJobs. Job status is 'paused'.
                                If .task_status = "paused" Then
                                    For Each oClsJob In colJobs
                                        If oClsJob.uID = .task_UID.Value And oClsJob.task_label = .task_label Then
                                            oClsJob.CancelTask() 'specify job to process
                                            Exit For
                                        End If
                                    Next
                                Else
                                    .action_request = Nothing
                                    .action_response = "Error 9011: Attempt to cancel a task which is not paused"
                                    req_tasks.Update(req_task)
                                End If
                        End Select
                    End With
                Next req_task
            End Using
        Catch ex As Exception
            'If the table has been locked by the service guy then just hope it sorts itself out later
            If InStr(ex.Message, "Cannot open any more tables", CompareMethod.Text) Then
                ' For these two lock messages the thread sleeps while it still holds the sync
                ' flag, so ticks during that minute return at once. Both messages are matched as
                ' substrings, ignoring case.
                Thread.Sleep(60000) '1min
            ElseIf InStr(ex.Message, "another process has locked a portion of the file", CompareMethod.Text) Then
                Thread.Sleep(60000) '1min
            Else
                ' Any other error is logged with code MDS1003, and the next tick tries again.
                Dim ErrMsg As String = "(MDS1003) " & ex.Message
                g_Log.AddEvent(MascotLog.eEventLevel.eError, 0, " ", " ", ErrMsg, True)
            End If
        Finally
            'always runs
            Interlocked.Exchange(g_iServiceSyncPoint, 0)
        End Try
    End Sub

    ' Start a new task
    Private Function RunNewTask(ByVal task As DaemonTaskRow) As Boolean
        ' Stays False on every early exit; Exit Function returns False, since nothing else has
        ' been assigned to the function's result.
        Dim bDoneAnything As Boolean = False
        Dim msg As String = ""

        ' This throws before the Try, so the calling tick logs it as MDS1003 instead of writing a
        ' response to the row.
        If task Is Nothing Then
            Throw New ArgumentException("RunNewTask: null task")
        End If

        Try
            Using MascotConnection = New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                Dim oClsJob As Object
                Dim daemon_tasks As DaemonTaskTable = New DaemonTaskTable(MascotConnection)
                With task
                    ' Each failed check clears action_request, writes an error code to
                    ' action_response, saves the row and returns False.
                    If .task_status <> "new" Then
                        .action_request = Nothing
                        .action_response = "Error 9000: Cannot run a task unless status is new"
                        daemon_tasks.Update(task)
                        Exit Function
                    End If
                    ' only run task if follow-up task is running
                    If GetFieldOrDefault(.follow_up, CShort(0)) = 1 And GetFieldOrDefault(.fu_move, False) Then
                        If .fu_task Is Nothing Then
                            msg = "Error 9003: Follow-up task not defined"
                        ElseIf .fu_task Like "#* *" Then
                            Dim parts = Split(.fu_task, " ", 2)
                            Dim fu_task_id As Integer = Convert.ToInt32(parts(0))
                            Dim followup = daemon_tasks.GetTask(fu_task_id)
                            If followup Is Nothing Then
                                msg = "Error 9001: Follow-up task does not exist"
                            ElseIf followup.task_status <> "running" Then
                                msg = "Error 9002: Follow-up task is not running"
                            End If
                        Else
                            msg = "Error 9003: Follow-up task not defined"
                        End If
                    End If
                    ' Strings that are not empty compare above "", so any message set above stops
                    ' the run.
                    If msg > "" Then
                        .action_request = Nothing
                        .action_response = msg
                        daemon_tasks.Update(task)
                        Exit Function
                    End If
                    ' Scheduled tasks of these three types need at least one data file in the
                    ' table.
                    If (.schedule_type = "now" Or .schedule_type = "timed" Or .schedule_type = "after") AndAlso daemon_tasks.GetFileCountForTask(task) = 0 Then 'should now only be timed or after
                        'cannot run if no input files
                        .action_request = Nothing
                        .action_response = "Error 9004: No data files specified for batch task"
                        daemon_tasks.Update(task)
                        Exit Function
                    End If

                    'check that the parameter set exists
                    If g_bparametersFromFile Then
                        'It must exist on disk in this case, but not necessarily in the db
                        If Not File.Exists(GetLocalName(.parameter_set)) Then
                            msg = "Error 9005: Cannot find parameter file on disk"
                        End If
                    Else
                        'Setup the table
                        Dim params As New DaemonParamsTable(MascotConnection)
                        ' In database mode, parameter_set is a label that must exist in
                        ' DaemonParamsTable.
                        If params.GetParameterSetWithLabel(.parameter_set) Is Nothing Then
                            msg = "Error 9006: Cannot find parameter set in table"
                        End If
                    End If
                    If msg > "" Then
                        .action_request = Nothing
                        .action_response = msg
                        daemon_tasks.Update(task)
                        Exit Function
                    End If

                    ' "--- None ---" means no filter. The filter name tied to DistillerAvailable
                    ' is checked only against that flag, and any other name is looked up as a
                    ' preference whose value must be a path to an existing file.
                    Dim import_filter = GetFieldOrDefault(.import_filter, "--- None ---")
                    Dim import_filter_path As String = ""
                    If import_filter <> "--- None ---" Then
                        If import_filter = "Mascot Distiller" Then
                            If Not DistillerAvailable Then
                                msg = "Error 9014: Mascot Distiller not found or not operational"
                            End If
                        Else
                            Using prefs As New PreferenceStore(PreferenceStore.eArea.eGlobal, "Preferences", False)
                                import_filter_path = prefs.GetValue(import_filter)
                                'Some import filters have an empty path. Both null and "" are checked.
                                If IsNothing(import_filter_path) Then
                                    msg = "Error 9016: Path for import filter " + import_filter + " not defined in registry"
                                ElseIf import_filter_path > "" Then
                                    If Not File.Exists(import_filter_path) Then 'file not found
                                        msg = "Error 9017: Import filter " + import_filter + " not found"
                                    End If
                                Else
                                    msg = "Error 9016: Path for import filter " + import_filter + " not defined in registry"
                                End If
                            End Using
                        End If
                    End If

                    If msg > "" Then
                        .action_request = Nothing
                        .action_response = msg
                        daemon_tasks.Update(task)
                        Exit Function
                    End If

                    'create the task specific peak list directory
                    Dim peak_list_path = Path.Combine(peak_list_root, String.Format("{0} {1}", .task_UID.Value, .task_label))
                    If Not (Directory.Exists(peak_list_path)) Then
                        'ensure that there is a local cache
                        Dim e As Exception = Nothing
                        Try
                            Directory.CreateDirectory(peak_list_path)
                        Catch e
                        End Try
                        If Not (Directory.Exists(peak_list_path)) Then
                            msg = "Error 9015: Cannot create peak list cache folder"
                            .action_request = Nothing
                            .action_response = msg
                            daemon_tasks.Update(task)
                            Exit Function
                        End If
                    End If
                    Dim start_time As DateTime
                    ' Any schedule type other than these three leaves start_time at DateTime's
                    ' default value.
                    If .schedule_type = "now" Then
                        start_time = Now
                    ElseIf .schedule_type = "timed" Then
                        start_time = .start_time.Value
                    ElseIf .schedule_type = "after" Then 'hide this far into the future
                        ' OADate counts days, so adding 36500 puts the start about 100 years after
                        ' now.
                        start_time = DateTime.FromOADate(Now.ToOADate + 36500)
                    End If
                    ' The row is saved as running with response "OK" before the job object exists.
                    ' If a later step throws, the handler below overwrites the response, but the
                    ' status stays running.
                    .start_time = start_time
                    .task_status = "running"
                    .action_request = Nothing
                    .action_response = "OK"
                    daemon_tasks.Update(task)
                    If DistillerAvailable Then
                        oClsJob = New clsDistillerJob
                    Else
                        oClsJob = New clsJob
                    End If
                    ' Same key scheme as ReloadJobs; TaskIndex only increases.
                    colJobs.Add(oClsJob, "T" & CStr(TaskIndex))
                    TaskIndex = TaskIndex + 1
                    oClsJob.follow_up = GetFieldOrDefault(.follow_up, CShort(0))
                    oClsJob.fu_discard = GetFieldOrDefault(.fu_discard, False)
                    oClsJob.fu_interval = GetFieldOrDefault(.fu_interval, "days")
                    oClsJob.fu_move = GetFieldOrDefault(.fu_move, False)
                    oClsJob.fu_number = GetFieldOrDefault(.fu_number, 1)
                    oClsJob.fu_repeat = GetFieldOrDefault(.fu_repeat, False)
                    oClsJob.fu_score = GetFieldOrDefault(.fu_score, 0)
                    oClsJob.fu_task = GetFieldOrDefault(.fu_task, "--- None ---")
                    oClsJob.import_filter = GetFieldOrDefault(.import_filter, "--- None ---")
                    oClsJob.filter_options = GetFieldOrDefault(.filter_options, "")
                    oClsJob.filter_fields = GetFieldOrDefault(.filter_fields, "")
                    oClsJob.export_fields = GetFieldOrDefault(.export_fields, "")
                    oClsJob.monitor_directory = GetLocalName(GetFieldOrDefault(.monitor_directory, ""))
                    oClsJob.monitor_filename = GetFieldOrDefault(.monitor_filename, "*.*")
                    oClsJob.new_files_only = GetFieldOrDefault(.new_files_only, False)
                    oClsJob.sub_directories = GetFieldOrDefault(.sub_directories, False)
                    oClsJob.merge_data_files = GetFieldOrDefault(.merge_data_files, False)
                    oClsJob.search_priority = GetFieldOrDefault(.search_priority, CShort(0))
                    If g_bparametersFromFile Then
                        oClsJob.parameter_set = GetLocalName(.parameter_set)
                    Else
                        oClsJob.parameter_set = .parameter_set
                    End If
                    oClsJob.schedule_type = .schedule_type
                    ' Reads back the start time that was just assigned, so it is never empty here.
                    oClsJob.start_time = .start_time.Value
                    oClsJob.Status = .task_status
                    oClsJob.task_label = .task_label
                    oClsJob.uID = .task_UID.Value
                    oClsJob.Peak_list_cache = Path.Combine(peak_list_root, .task_UID.ToString() & " " & .task_label)
                    oClsJob.auto_print = GetFieldOrDefault(.auto_print, False)
                    oClsJob.start_after = GetFieldOrDefault(.start_after, "")
                    Dim mascot_url = getMascotUrl(.parameter_set)
                    If mascot_url > "" Then
                        oClsJob.task_mascot_url = mascot_url
                    Else
                        oClsJob.task_mascot_url = default_mascot_url
                    End If
                    oClsJob.mascot_user_id = .mascot_user_id
                    oClsJob.sessionID = ""
                    oClsJob.pre_task_command = GetFieldOrDefault(.pre_task_command, "")
                    oClsJob.pre_task_wait = GetFieldOrDefault(.pre_task_wait, False)
                    oClsJob.pre_task_halt = GetFieldOrDefault(.pre_task_halt, False)
                    oClsJob.pre_search_command = GetFieldOrDefault(.pre_search_command, "")
                    oClsJob.pre_search_wait = GetFieldOrDefault(.pre_search_wait, False)
                    oClsJob.pre_search_halt = GetFieldOrDefault(.pre_search_halt, False)
                    oClsJob.post_search_command = GetFieldOrDefault(.post_search_command, "")
                    oClsJob.post_search_wait = GetFieldOrDefault(.post_search_wait, False)
                    oClsJob.post_search_halt = GetFieldOrDefault(.post_search_halt, False)
                    oClsJob.post_task_command = GetFieldOrDefault(.post_task_command, "")
                    oClsJob.post_task_wait = GetFieldOrDefault(.post_task_wait, False)
                    oClsJob.post_task_halt = GetFieldOrDefault(.post_task_halt, False)
                    g_Log.AddEvent(MascotLog.eEventLevel.eInformation, .task_UID.Value, .task_label, " ", "Starting new task", False)
                    ' Set only after the job is in colJobs and fully configured.
                    bDoneAnything = True
                End With
            End Using
        Catch ex As Exception
            ' Any exception is logged as MDS1004 and written to the row as the response. A fresh
            ' connection is opened because the first one was disposed when the Using block was
            ' left. If this update also throws, the calling tick logs it as MDS1003.
            Dim ErrMsg As String = "(MDS1004) " & ex.Message
            g_Log.AddEvent(MascotLog.eEventLevel.eError, 0, " ", " ", ErrMsg, False)
            task.action_request = Nothing
            task.action_response = ErrMsg
            Using MascotConnection = New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                Dim daemon_tasks As DaemonTaskTable = New DaemonTaskTable(MascotConnection)
                daemon_tasks.Update(task)
            End Using
        End Try
        Return bDoneAnything

    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose runs even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' As a service, Environment.Exit ends the process at once, without OnStop. On the console,
    ''' clearing g_bSleep ends Main's loop, which then calls OnStop. A flag still holding Nothing
    ''' counts as False here and takes the console branch.
    ''' </summary>
    Public Shared Sub StopService()
        If g_bRunningAsService Then
            Environment.Exit(0)
        Else
            g_bSleep = False
        End If
    End Sub

    ' Main entry point for service
    Public Shared Sub Main(ByVal args() As String)

        ' check if service loaded manually to install/uninstall
        ' will have switches filled (normal startup does not)
        Dim firstarg As String = Nothing
        ' Only /install and /uninstall as the first argument, in any letter case, are handled
        ' here; any other argument falls through to a normal start.
        If args.Length > 0 Then
            firstarg = args(0)

            Dim stage As String = ""
            Try

                If Not (firstarg Is Nothing) AndAlso firstarg.ToLower = "/install" Then
                    stage = "install"
                    Dim installTransaction As TransactedInstaller
                    Dim projectInstaller As MascotSvsInstaller
                    ' Get an installer for this service.
                    installTransaction = New TransactedInstaller()
                    ' This class is defined as part of this project.
                    projectInstaller = New MascotSvsInstaller
                    ' Add the project installer object to your service's
                    ' Installers collection.
                    installTransaction.Installers.Add(projectInstaller)
                    ' Set the path for the current project.
                    Dim assemblyPath As String = String.Format("/assemblypath={0}", System.Reflection.Assembly.GetExecutingAssembly.Location)
                    ' /assemblypath tells the installer which executable the service will run.
                    Dim argArray() As String = {assemblyPath}
                    ' Context represents information about the current state of the installer.
                    Dim myContext As New InstallContext("", argArray)
                    installTransaction.Context = myContext
                    ' TransactedInstaller rolls the install back if any installer throws;
                    ' SetServiceSecurity runs only after the install has succeeded.
                    installTransaction.Install(New Hashtable())
                    SetServiceSecurity()
                    MessageBox.Show("Mascot Daemon Engine successfully installed as Windows service", "Mascot Daemon", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return 'quit when done
                ElseIf Not (firstarg Is Nothing) AndAlso firstarg.ToLower = "/uninstall" Then
                    stage = "uninstall"
                    Dim installTransaction As TransactedInstaller
                    Dim projectInstaller As MascotSvsInstaller
                    ' Get an installer for this service.
                    installTransaction = New TransactedInstaller()
                    ' This class is defined as part of this project.
                    projectInstaller = New MascotSvsInstaller
                    ' Add the project installer object to your service's
                    ' Installers collection.
                    installTransaction.Installers.Add(projectInstaller)
                    ' Set the path for the current project.
                    Dim assemblyPath As String = String.Format("/assemblypath={0}", System.Reflection.Assembly.GetExecutingAssembly.Location)
                    Dim argArray() As String = {assemblyPath}
                    ' Context represents information about the current state of the installer.
                    Dim myContext As New InstallContext("", argArray)
                    installTransaction.Context = myContext
                    ' Uninstall needs no saved state, so Nothing is passed.
                    installTransaction.Uninstall(Nothing)
                    MessageBox.Show("Mascot Daemon Engine  Windows service successfully uninstalled", "Mascot Daemon", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return 'quit
                End If
            Catch ex As Exception
                ' The stage name set before each step says which action failed.
                MessageBox.Show(String.Format("The service failed to {0}. Are you logged in as an administrator?", stage), "Mascot Daemon", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
        End If

        ' This must come before the first read of RunningAsService, which checks CmdArgs for
        ' -debug.
        CmdArgs = Environment.GetCommandLineArgs() 'Save the command line args in a global variable for use elsewhere

        ' Run blocks until the service stops; the service manager calls OnStart and OnStop.
        If RunningAsService Then
            'Start the service
            Run(New ServiceBase() {New Service1()})
        Else
            'running as console
            Dim SvsObject As Service1 = New Service1()
            ' A one-element dummy array, because OnStart does not read its arguments.
            Dim strArg(0) As String
            'prepare dummy parameter for console
            SvsObject.OnStart(strArg)
            ' The following code will lock the mutex such that *other* instances of the 
            ' app will know that this is running
            Try
                ' The mutex is named in the Global namespace, with full control for the world SID,
                ' so processes in other sessions and under other accounts can open it.
                ' initiallyOwned is False, so only its existence matters. Failures are logged and
                ' startup continues.
                Dim MySecurity As New MutexSecurity
                Dim MySID As New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing)
                MySecurity.AddAccessRule(New MutexAccessRule(MySID, MutexRights.FullControl, AccessControlType.Allow))
                g_GlobalMutex = New System.Threading.Mutex(False, "Global\33B948B2-3A72-43A5-BFC4-862A7CDF2C26", False, MySecurity)
            Catch ex As Exception
                If g_Log IsNot Nothing Then g_Log.AddEvent(MascotLog.eEventLevel.eError, 0, " ", " ", "Failed to create global instance mutex: " & ex.Message, False)

            End Try
            Try
                Dim MySecurity As New MutexSecurity
                Dim MySID As New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing)
                MySecurity.AddAccessRule(New MutexAccessRule(MySID, MutexRights.FullControl, AccessControlType.Allow))
                ' Same pattern in the Local namespace, which is seen only within this session.
                g_LocalMutex = New System.Threading.Mutex(False, "Local\5BCECAC6-AC28-4BA2-825F-14B8504DD045", False, MySecurity)
            Catch ex As Exception
                If g_Log IsNot Nothing Then g_Log.AddEvent(MascotLog.eEventLevel.eError, 0, " ", " ", "Failed to create local instance mutex: " & ex.Message, False)

            End Try
            If Thread.CurrentThread.Name Is Nothing Then Thread.CurrentThread.Name = "Main"
            'thread run until variable false (when service stop event called)
            Do While g_bSleep
                Thread.Sleep(100)
                m_frm.DoEvents()
            Loop
            ' OnStop runs on this thread after the loop; its ShuttingDown guard makes any second
            ' call return at once.
            SvsObject.OnStop()
        End If

    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the Code Editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tmrRefresh = New System.Timers.Timer()
        CType(Me.tmrRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Interval = 60000.0R
        '
        'Service1
        '
        Me.ServiceName = "MascotDaemonEngine"
        CType(Me.tmrRefresh, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' WithEvents is needed for the Handles clause on tmrRefresh_Tick to bind to Elapsed.
    ''' </summary>
    Friend WithEvents tmrRefresh As System.Timers.Timer
End Class
