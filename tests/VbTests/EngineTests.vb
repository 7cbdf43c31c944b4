Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports MascotDataAccess
Imports MascotLib
Imports MascotLib.Utilities

''' <summary>
''' One run of the engine as the start command runs it: the search server stand-in on a free port
''' and the engine (Service.exe -debug, console mode with its tray window) in a process of its own,
''' with a registry folder made from settings/registry (MONO_REGISTRY_PATH), on the MariaDB test
''' database (emptied first).
''' </summary>
Public Class EngineRun
    Implements IDisposable

    ''' <summary>
    ''' Temporary folder of this run, unique through a GUID. It holds the app data, data, server and
    ''' monitor folders, the registry copy and the program logs.
    ''' </summary>
    Public ReadOnly Folder As String
    ''' <summary>
    ''' Loopback port of the search server, also written into the registry values.
    ''' </summary>
    Public ReadOnly Port As Integer
    ''' <summary>
    ''' Kept so that tests can wait for the engine's exit and Dispose can kill it.
    ''' </summary>
    Public ReadOnly Engine As Process
    ''' <summary>
    ''' Started before the engine and killed along with it in Dispose.
    ''' </summary>
    Private ReadOnly m_Server As Process

    Public Sub New()
        ' The normal run starts Service.exe from Service/src.
        Me.New("Service/src", "Service.exe")
    End Sub

    ''' <summary>The same run with another program of this build as the engine (the Distiller try harness).</summary>
    Protected Sub New(ByVal engineProject As String, ByVal engineExe As String, Optional ByVal serverArgs As String = "")
        ' Format "N" gives 32 hex digits without hyphens.
        Folder = Path.Combine(Path.GetTempPath(), "daemon-engine-" & Guid.NewGuid().ToString("N"))
        For Each subFolder As String In {"appdata/MGF", "data", "server", "monitor"}
            Directory.CreateDirectory(Path.Combine(Folder, subFolder))
        Next
        ' An app-data server.dat listing two databases under [DB_type], written before the engine
        ' starts.
        File.WriteAllText(Path.Combine(Folder, "appdata", "server.dat"), "[DB_type]" & vbLf & "SwissProt AA" & vbLf & "contaminants AA" & vbLf)

        ' Binding port 0 lets the system choose a free port; the listener is stopped at once so
        ' the server can bind the same number.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()

        Dim registry As String = Path.Combine(Folder, "registry")
        ' The copy, not the repository folder, is edited below, so each run gets its own settings.
        CopyFolder(Path.Combine(RepoRoot(), "settings", "registry"), registry)
        For Each sValues As String In Directory.GetFiles(registry, "values.xml", SearchOption.AllDirectories)
            ' Fills the placeholders in every values.xml: port, run folder, repository root,
            ' engine "2", and the "Database=...;" part of OdbcConnect (empty when it has none), so
            ' the engine uses this run's server and the test database.
            File.WriteAllText(sValues, File.ReadAllText(sValues).Replace("@PORT@", CStr(Port)).Replace("@RUN@", Folder).Replace("@REPO@", RepoRoot()) _
                              .Replace("@ENGINE@", "2").Replace("@DATABASE@", Text.RegularExpressions.Regex.Match(OdbcConnect, "Database=[^;]*;").Value))
        Next
        ' Runs before either program starts, so a subclass's settings are in place when they are
        ' first read.
        Configure(registry)

        ' The connection is opened only to empty the database and is closed at once; "ms2" is then
        ' added before the engine starts.
        EmptyMariaDb().Dispose()
        AddParameterSet()

        ' The server gets the port, its folder in quotes, and any extra arguments.
        m_Server = Start(BuildOutput("stubs/SearchServer", "SearchServer.exe"), Port & " """ & Path.Combine(Folder, "server") & """ " & serverArgs, "server.log", registry)
        ' The engine starts only once the server answers its version request, within 30 seconds.
        Assert.True(WaitUntil(Function() Answers("client.pl?version"), 30), "search server stand-in did not start")
        Engine = Start(BuildOutput(engineProject, engineExe), "-debug", "engine.log", registry)
        ' Initialised is overridable, so a subclass decides what counts as started; the engine log
        ' goes into the failure message.
        Assert.True(WaitUntil(Function() Initialised(), 60), "engine did not initialise: " & EngineLog())
    End Sub

    ''' <summary>Settings of a run of another kind, written into its registry folder before the programs start.</summary>
    Protected Overridable Sub Configure(ByVal registry As String)
    End Sub

    ''' <summary>Whether the engine has initialised (its event in the event table).</summary>
    Protected Overridable Function Initialised() As Boolean
        ' Task 0 matches the message logged under any task or none.
        Return EventLogged(0, "Engine initialised")
    End Function

    ''' <summary>
    ''' Copies files, then each subfolder recursively; File.Copy without overwrite throws if the
    ''' target file exists, which a fresh run folder rules out.
    ''' </summary>
    Private Shared Sub CopyFolder(ByVal src As String, ByVal dst As String)
        Directory.CreateDirectory(dst)
        For Each f As String In Directory.GetFiles(src)
            File.Copy(f, Path.Combine(dst, Path.GetFileName(f)))
        Next
        For Each d As String In Directory.GetDirectories(src)
            CopyFolder(d, Path.Combine(dst, Path.GetFileName(d)))
        Next
    End Sub

    ''' <summary>A program of this build (same configuration as the tests).</summary>
    Public Shared Function BuildOutput(ByVal project As String, ByVal exe As String) As String
        ' The test binary folder ends like bin/Release/net48/. Trimming the last slash makes net48
        ' the folder name, so its parent's name is the build configuration, e.g. Release.
        Dim cfg As String = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)).Parent.Name
        ' E.g. project Service/src gives <repo>/Service/src/bin/Release/net48/Service.exe.
        Return Path.Combine(RepoRoot(), project, "bin", cfg, "net48", exe)
    End Function

    Private Function Start(ByVal exe As String, ByVal args As String, ByVal log As String, ByVal registry As String) As Process
        ' The shell execs mono, so the Process handle is mono itself and Kill stops the program.
        ' The whole command sits inside double quotes, so quotes in args are escaped with
        ' backslashes; output and errors go to the log file in the run folder.
        Dim psi As New ProcessStartInfo("/bin/sh", "-c ""exec mono '" & exe & "' " & args.Replace("""", "\""") & " > '" & Path.Combine(Folder, log) & "' 2>&1""")
        psi.UseShellExecute = False
        psi.WorkingDirectory = Folder
        ' Mono reads and writes its registry under this folder.
        psi.EnvironmentVariables("MONO_REGISTRY_PATH") = registry
        ' Lets Mono match file paths regardless of case and separator style.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Native libraries in stubs/native/lib are searched before any already on the path.
        psi.EnvironmentVariables("LD_LIBRARY_PATH") = Path.Combine(RepoRoot(), "stubs", "native", "lib") & ":" & Environment.GetEnvironmentVariable("LD_LIBRARY_PATH")
        Return Process.Start(psi)
    End Function

    Public Function Answers(ByVal request As String) As Boolean
        Try
            Using wc As New WebClient()
                ' Any response counts as an answer; a refused connection or an HTTP error throws,
                ' which gives False.
                wc.DownloadString("http://127.0.0.1:" & Port & "/cgi/" & request)
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Function EngineLog() As String
        Dim f As String = Path.Combine(Folder, "engine.log")
        ' Empty until the program has written its log, so failure messages can always include it.
        Return If(File.Exists(f), File.ReadAllText(f), "")
    End Function

    Public Shared Function WaitUntil(ByVal cond As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        ' Polls every 250 ms until cond holds or the deadline passes, then tries once more, so a
        ' condition met just at the deadline still counts; 30 seconds gives about 120 polls.
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            If cond() Then Return True
            Thread.Sleep(250)
        Loop While Now < until
        Return cond()
    End Function

    ''' <summary>Sets one column of a task, as a user's update of its row would.</summary>
    Public Shared Sub SetTaskField(ByVal uid As Integer, ByVal column As String, ByVal value As Object)
        Using conn As MascotDBConnection = Db()
            ' The column name is pasted into the SQL, while the values are parameters; ODBC
            ' matches "?" by position, so the value must be added before the uid.
            Dim cmd As New Odbc.OdbcCommand("update Mascot_Daemon_Tasks set " & column & " = ? where task_UID = ?", conn.GetMascotDB)
            cmd.Parameters.AddWithValue("value", value)
            cmd.Parameters.AddWithValue("uid", uid)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function Db() As MascotDBConnection
        Return New MascotDBConnection(OdbcConnect, MascotDBConnection.eDbEngine.mySQL)
    End Function

    ''' <summary>Whether the engine has logged this message (for this task, or none when 0) to its event table.</summary>
    Public Shared Function EventLogged(ByVal task As Integer, ByVal message As String) As Boolean
        Using conn As MascotDBConnection = Db()
            Dim events As New DaemonEventTable(conn)
            events.Reload()
            ' A null task number counts as 0; with task 0 the task is not checked at all.
            Return events.Any(Function(e) e.message = message AndAlso (task = 0 OrElse GetFieldOrDefault(e.task_number, 0) = task))
        End Using
    End Function

    Public Shared Function Task(ByVal uid As Integer) As DaemonTaskRow
        Using conn As MascotDBConnection = Db()
            ' Nothing when no task has this uid.
            Return New DaemonTaskTable(conn).GetTask(uid)
        End Using
    End Function

    ''' <summary>The parameter set "ms2": an MS/MS search of SwissProt, title from tags.</summary>
    Public Shared Sub AddParameterSet(Optional ByVal other As MascotDBConnection = Nothing)
        ' Uses the given connection if there is one; either way the Using disposes it at the end.
        Using conn As MascotDBConnection = If(other, Db())
            Dim p As New DaemonParamsRow
            p.parameter_set_label = "ms2"
            ' The comment template; for the batch test it gives "batch two first.mgf".
            p.COM = "<taskname> <datafilename>"
            p.DB = "SwissProt"
            p.SEARCH = "MIS"
            p.FORMAT = "Mascot generic"
            p.CLE = "Trypsin"
            p.MASS = "Monoisotopic"
            p.TOL = 10
            p.TOLU = "ppm"
            p.ITOL = 0.5
            p.ITOLU = "Da"
            p.CHARGE = "2+"
            Call New DaemonParamsTable(conn).AddNew(p)
        End Using
    End Sub

    ''' <summary>A task as the GUI writes it for this computer, with its data files.</summary>
    Public Shared Sub AddTask(ByVal uid As Integer, ByVal label As String, ByVal status As String, ByVal request As String,
                              Optional ByVal schedule As String = "now", Optional ByVal parameterSet As String = "ms2",
                              Optional ByVal importFilter As String = "--- None ---", Optional ByVal fuTask As String = Nothing,
                              Optional ByVal monitorFolder As String = Nothing, Optional ByVal files As String() = Nothing)
        Using conn As MascotDBConnection = Db()
            Dim t As New DaemonTaskRow
            t.task_UID = uid
            t.task_label = label
            t.task_status = status
            t.schedule_type = schedule
            t.parameter_set = parameterSet
            t.import_filter = importFilter
            t.computer_name = Environment.MachineName
            t.user_name = Environment.UserName
            ' An empty fuTask still marks a follow-up but leaves fu_task null, the case refused
            ' with "Follow-up task not defined".
            If fuTask IsNot Nothing Then
                t.follow_up = 1
                t.fu_move = True
                t.fu_task = If(fuTask = "", Nothing, fuTask)
            End If
            ' Monitor tasks watch the folder for *.mgf and also take files already there.
            If monitorFolder IsNot Nothing Then
                t.monitor_directory = monitorFolder
                t.monitor_filename = "*.mgf"
                t.new_files_only = False
            End If
            Dim tasks As New DaemonTaskTable(conn)
            tasks.AddNew(t)
            ' AddNew hands out the next key; the tests name theirs.
            Dim cmd As New Odbc.OdbcCommand("update Mascot_Daemon_Tasks set task_UID = ? where task_label = ?", conn.GetMascotDB)
            cmd.Parameters.AddWithValue("uid", uid)
            cmd.Parameters.AddWithValue("label", label)
            cmd.ExecuteNonQuery()
            ' A task without files gets no file rows, the case refused with "No data files
            ' specified for batch task".
            For Each f As String In If(files, New String() {})
                Dim row As New DaemonFileRow
                row.task_UID = uid
                row.file_name = f
                ' next_action is now, so each file is due at once.
                row.next_action = Now
                ' File rows carry the test's uid, which the task holds after the update above.
                Call New DaemonFileTable(conn, uid).AddNew(row)
            Next
        End Using
        ' The request comes last, once the task is complete, as the GUI writes it.
        If request IsNot Nothing Then SetRequest(uid, request)
    End Sub

    ''' <summary>
    ''' A task control request (Run, Pause, Resume, Cancel) for the engine, as the GUI sends it. The
    ''' answer to an earlier request is cleared first when seen is set, as the GUI does once shown.
    ''' </summary>
    Public Shared Sub SetRequest(ByVal uid As Integer, ByVal request As String, Optional ByVal seen As Boolean = False)
        ' Cleared before the request is written, so an answer read afterwards belongs to this
        ' request.
        If seen Then SetTaskField(uid, "action_response", DBNull.Value)
        Using conn As MascotDBConnection = Db()
            ' The task table refuses a new request while one is still pending, as DataTests
            ' checks.
            Call New DaemonTaskTable(conn).SetTaskActionRequest(uid, request)
        End Using
    End Sub

    ''' <summary>The result rows of a task, in their order.</summary>
    Public Shared Function Results(ByVal uid As Integer, Optional ByVal conn As MascotDBConnection = Nothing) As List(Of DaemonResultRow)
        Using c As MascotDBConnection = If(conn, Db())
            Dim table As New DaemonResultTable(c)
            table.LoadResultsForTask(uid)
            ' Sorted by result_number, so the order does not depend on the query.
            Return table.Cast(Of DaemonResultRow)().OrderBy(Function(r) r.result_number).ToList()
        End Using
    End Function

    ''' <summary>The messages logged to the event table for this task (0: for none), oldest first.</summary>
    Public Shared Function Events(ByVal task As Integer, Optional ByVal conn As MascotDBConnection = Nothing) As List(Of String)
        Using c As MascotDBConnection = If(conn, Db())
            Dim table As New DaemonEventTable(c)
            table.Reload()
            ' Events with no task count as task 0; sorting by event_number gives the order they
            ' were logged.
            Return table.Where(Function(e) GetFieldOrDefault(e.task_number, 0) = task).OrderBy(Function(e) e.event_number).Select(Function(e) e.message).ToList()
        End Using
    End Function

    ''' <summary>The events of a task in an event log file, oldest first: (data file, message).</summary>
    Public Shared Function EventsInFile(ByVal csv As String, ByVal uid As Integer) As List(Of (File As String, Message As String))
        ' ReadWrite sharing lets the file be read while the engine holds it open for writing; the
        ' log is UTF-16.
        Using fs As New FileStream(csv, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Using r As New StreamReader(fs, Text.Encoding.Unicode)
                ' Split into at most 7 fields, so commas inside the message stay in field 6. Field
                ' 3 is the task number and field 5 the data file: ",1,batch two, ,Task completed"
                ' gives task 1, file " " and message "Task completed". Lines with fewer fields are
                ' dropped.
                Return r.ReadToEnd().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Split({","c}, 7)) _
                    .Where(Function(f) f.Length = 7 AndAlso f(3) = CStr(uid)).Select(Function(f) (f(5), f(6))).ToList()
            End Using
        End Using
    End Function

    Public Shared Function WaitForStatus(ByVal status As String, ByVal ParamArray uids As Integer()) As Boolean
        ' True once every listed task has the status, within 150 seconds.
        Return WaitUntil(Function() uids.All(Function(u) Task(u).task_status = status), 150)
    End Function

    Public Shared Function Files(ByVal uid As Integer) As List(Of DaemonFileRow)
        Using conn As MascotDBConnection = Db()
            Dim table As New DaemonFileTable(conn, uid)
            table.Reload()
            ' Ordered by file_number.
            Return table.OrderBy(Function(f) f.file_number).ToList()
        End Using
    End Function

    Public Function WriteRaw(ByVal name As String, ByVal text As String) As String
        Dim f As String = Path.Combine(Folder, "data", name)
        File.WriteAllText(f, text)
        Return f
    End Function

    ''' <summary>A small MGF peak list with two spectra.</summary>
    Public Function WriteMgf(ByVal name As String, ByVal precursor As Double, Optional ByVal folder As String = "data") As String
        Dim f As String = Path.Combine(Me.Folder, folder, name)
        ' Two spectra, the second with a precursor 100 higher and charge 3+, e.g. 501.25 gives
        ' 601.25. Invariant culture keeps a dot as the decimal point, and the empty last item ends
        ' the file with a line feed.
        File.WriteAllText(f, String.Join(vbLf, {
            "BEGIN IONS", "TITLE=" & name & " 1", "PEPMASS=" & precursor.ToString(Globalization.CultureInfo.InvariantCulture), "CHARGE=2+",
            "200.1 100", "300.2 50", "400.3 25", "END IONS",
            "BEGIN IONS", "TITLE=" & name & " 2", "PEPMASS=" & (precursor + 100).ToString(Globalization.CultureInfo.InvariantCulture), "CHARGE=3+",
            "250.1 10", "350.2 20", "END IONS", ""}))
        Return f
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Errors are ignored, e.g. a process that exits between the HasExited check and Kill.
        For Each p As Process In {Engine, m_Server}
            Try
                If p IsNot Nothing AndAlso Not p.HasExited Then
                    p.Kill()
                    p.WaitForExit(10000)
                End If
            Catch
            End Try
        Next
    End Sub
End Class

''' <summary>
''' The engine's jobs, each run by the engine process on input made for it and checked
''' in the database and the log it writes.
''' </summary>
Public Class EngineTests
    Implements IClassFixture(Of EngineRun)

    ''' <summary>
    ''' Shared fixture, so tests use distinct task ids and file names.
    ''' </summary>
    Private ReadOnly m_Run As EngineRun

    Public Sub New(ByVal run As EngineRun)
        m_Run = run
    End Sub

    <Fact>
    Public Sub A_batch_task_for_two_MGF_files_is_searched_and_completes_with_result_rows()
        ' Two files with distinct precursors in one task.
        Dim files = {m_Run.WriteMgf("first.mgf", 501.25), m_Run.WriteMgf("second.mgf", 702.5)}
        EngineRun.AddTask(1, "batch two", "new", "Run", files:=files)

        Assert.True(EngineRun.WaitUntil(Function() EngineRun.Task(1).task_status = "completed", 120), m_Run.EngineLog())

        Dim results As List(Of DaemonResultRow) = EngineRun.Results(1)
        ' Compared as sorted lists because rows may come back in any order; the counts must match
        ' too, one row per file.
        Assert.Equal(files.OrderBy(Function(f) f), results.Select(Function(r) r.input_data_file).OrderBy(Function(f) f))
        For Each r As DaemonResultRow In results
            Assert.StartsWith("SIM", r.accession)
            Assert.True(r.hit_score > 0)
            Assert.Equal("SwissProt", r.seq_database)
            ' The result URL must point at the server on the loopback, with a results file under a
            ' dated-looking data folder path.
            Assert.Matches("^http://127\.0\.0\.1:\d+/cgi/master_results\.pl\?file=\.\./data/\d{8}/F\d{6}\.dat$", r.result_url)
            ' The "ms2" template "<taskname> <datafilename>" gives "batch two first.mgf".
            Assert.Equal("batch two " & Path.GetFileName(r.input_data_file), r.result_comment)
        Next
        Assert.True(EngineRun.EventLogged(1, "Task completed"))
        Dim csv As String = File.ReadAllText(Path.Combine(m_Run.Folder, "appdata", "Mascot_Daemon_Event_Log.csv"), Text.Encoding.Unicode)
        ' Fields after the task number: label, a single-space data file, message.
        Assert.Contains(",1,batch two, ,Task completed", csv)
    End Sub

    <Fact>
    Public Sub Task_control_requests_that_cannot_be_done_are_refused_in_action_response()
        Dim f As String = m_Run.WriteMgf("one.mgf", 501.25)
        ' Task 11 is already completed and is also the follow-up named by task 15.
        EngineRun.AddTask(11, "done", "completed", "Run", files:={f})
        EngineRun.AddTask(12, "no files", "new", "Run")
        EngineRun.AddTask(13, "no follower", "new", "Run", fuTask:="", files:={f})
        EngineRun.AddTask(14, "gone follower", "new", "Run", fuTask:="999 gone", files:={f})
        EngineRun.AddTask(15, "idle follower", "new", "Run", fuTask:="11 done", files:={f})
        EngineRun.AddTask(16, "no parameters", "new", "Run", parameterSet:="missing", files:={f})
        EngineRun.AddTask(17, "no filter path", "new", "Run", importFilter:="NoSuchConverter", files:={f})
        EngineRun.AddTask(18, "no host", "new", "Run", importFilter:="Mascot Distiller", files:={f})
        EngineRun.AddTask(19, "pause new", "new", "Pause")
        EngineRun.AddTask(20, "resume new", "new", "Resume")
        EngineRun.AddTask(21, "cancel new", "new", "Cancel")

        ' Each task has exactly one reason for refusal, and the answer must name it.
        Dim expected As New Dictionary(Of Integer, String) From {
            {11, "Error 9000: Cannot run a task unless status is new"},
            {12, "Error 9004: No data files specified for batch task"},
            {13, "Error 9003: Follow-up task not defined"},
            {14, "Error 9001: Follow-up task does not exist"},
            {15, "Error 9002: Follow-up task is not running"},
            {16, "Error 9006: Cannot find parameter set in table"},
            {17, "Error 9016: Path for import filter NoSuchConverter not defined in registry"},
            {18, "Error 9014: Mascot Distiller not found or not operational"},
            {19, "Error 9009: Attempt to pause a task which is not running"},
            {20, "Error 9010: Attempt to resume a task which is not paused"},
            {21, "Error 9011: Attempt to cancel a task which is not paused"}}
        ' The engine clears action_request once it has answered, so all of them empty means every
        ' refusal has been written.
        Assert.True(EngineRun.WaitUntil(Function() expected.Keys.All(Function(k) EngineRun.Task(k).action_request Is Nothing), 60), m_Run.EngineLog())
        For Each k As Integer In expected.Keys
            Dim t As DaemonTaskRow = EngineRun.Task(k)
            Assert.Equal(expected(k), t.action_response)
            ' A refused request leaves the status unchanged.
            Assert.Equal(If(k = 11, "completed", "new"), t.task_status)
        Next
    End Sub

    <Fact>
    Public Sub A_running_monitor_task_searches_a_new_file_and_is_paused_resumed_and_cancelled()
        Dim folder As String = Path.Combine(m_Run.Folder, "monitor")
        EngineRun.AddTask(31, "monitor", "new", "Run", schedule:="monitor", monitorFolder:=folder)
        ' A monitor task goes to running and stays there while it watches.
        Assert.True(EngineRun.WaitUntil(Function() EngineRun.Task(31).task_status = "running", 30))

        Dim f As String = m_Run.WriteMgf("arrived.mgf", 650.5, "monitor")
        ' Waits until the new file's result row has a URL, not just until the row exists.
        Assert.True(EngineRun.WaitUntil(Function() EngineRun.Results(31).Any(Function(r) r.input_data_file = f AndAlso r.result_url IsNot Nothing), 90), m_Run.EngineLog())

        ' Each step sends a request and waits for its status. seen clears the previous "OK", so
        ' the check below sees this step's answer, and waiting for action_request to clear lets
        ' the next request be accepted.
        For Each stepTo In {("Pause", "paused"), ("Resume", "running"), ("Pause", "paused"), ("Cancel", "cancelled")}
            EngineRun.SetRequest(31, stepTo.Item1, seen:=True)
            Assert.True(EngineRun.WaitUntil(Function() EngineRun.Task(31).task_status = stepTo.Item2 AndAlso EngineRun.Task(31).action_request Is Nothing, 30), stepTo.Item1)
            Assert.Equal("OK", EngineRun.Task(31).action_response)
        Next
    End Sub

    <Fact>
    Public Sub A_second_engine_on_the_running_engine_s_app_data_folder_is_told_to_exit()
        ' Points the app data path at the running engine's folder.
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\QuasaNix\MascotDaemon\Preferences")
            key.SetValue("AppDataPath", Path.Combine(m_Run.Folder, "appdata"))
            Try
                ' NeedToExit must report True for a program that would share the running engine's
                ' app data folder.
                Assert.True(NeedToExit("MascotDaemonEngine", Process.GetCurrentProcess().Id))
            Finally
                ' Restored in Finally, so later tests see the normal app data path even when the
                ' assertion fails.
                key.SetValue("AppDataPath", AppData())
            End Try
        End Using
    End Sub
End Class

''' <summary>The engine stops on request over IPC, as MascotServiceHelper (MascotLib) asks it to.</summary>
Public Class EngineStopTests
    <Fact>
    Public Sub The_running_engine_answers_over_IPC_and_stops_when_asked()
        ' A run of its own, not the class fixture, since this test stops the engine.
        Using run As New EngineRun()
            Using helper As New MascotServiceHelper()
                ' Checks that the engine answers over IPC before asking it to stop.
                Assert.True(helper.BlipService(True))
                Assert.True(helper.StopMascotDaemonService(True))
            End Using
            ' Up to 30 seconds for the process to exit.
            Assert.True(run.Engine.WaitForExit(30000), run.EngineLog())
            ' The engine logs its stop with no task.
            Assert.True(EngineRun.EventLogged(0, "Engine stopped"))
        End Using
    End Sub
End Class
