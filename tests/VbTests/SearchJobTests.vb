Imports System.Diagnostics
Imports System.Text.RegularExpressions
Imports MascotDataAccess
Imports MascotLib
Imports MascotLib.Utilities

''' <summary>
''' On engine runs of EngineRun: user commands, results (export, a failed
''' search's error text), event logging, security, local execution and engine 5, each on tasks and
''' files made for the test and checked in the database, the log and the files the programs write.
''' </summary>
Public Class SearchJobTests
    Implements IClassFixture(Of EngineRun)

    ''' <summary>
    ''' xUnit shares one fixture across every test of the class, so each test gives its tasks their
    ''' own UIDs (41, 51–56, 61, 71–73) to keep their rows, events and results apart in the shared
    ''' database.
    ''' </summary>
    Private ReadOnly m_Run As EngineRun

    Public Sub New(ByVal run As EngineRun)
        m_Run = run
    End Sub

    ''' <summary>
    ''' A shell script in a folder of the run that appends its arguments to the file "calls" of the
    ''' run folder, after sleeping, and exits with the given code.
    ''' </summary>
    Private Function Script(ByVal folder As String, ByVal name As String, ByVal calls As String, ByVal exitCode As Integer, Optional ByVal sleep As Integer = 0) As String
        ' The folder is created on demand, so several scripts can share it and a name with a space
        ' ("my commands") tests quoting in the command line.
        Dim dir As String = Path.Combine(m_Run.Folder, folder)
        Directory.CreateDirectory(dir)
        Dim f As String = Path.Combine(dir, name)
        ' The arguments are echoed as one line onto the calls file, after an optional sleep. The
        ' line order in that file therefore shows the order in which the commands ran, and a
        ' sleeping script writes nothing until its sleep ends.
        File.WriteAllText(f, "#!/bin/sh" & vbLf & If(sleep > 0, "sleep " & sleep & vbLf, "") &
                          "echo ""$*"" >> '" & Path.Combine(m_Run.Folder, calls) & "'" & vbLf & "exit " & exitCode & vbLf)
        ' The engine runs the script path directly, so it must be executable. The wait makes sure
        ' the mode is set before the test hands the path on.
        Process.Start("chmod", "+x """ & f & """").WaitForExit()
        Return f
    End Function

    Private Function CallLines(ByVal calls As String) As String()
        Dim f As String = Path.Combine(m_Run.Folder, calls)
        ' An absent calls file means no command has written yet, and an empty array lets
        ' assertions on it pass or fail without an exception.
        Return If(File.Exists(f), File.ReadAllLines(f), New String() {})
    End Function

    ''' <summary>The engine's BaseUrl preference for the run's stand-in.</summary>
    Public Shared Function BaseUrl(ByVal run As EngineRun) As String
        Return "http://127.0.0.1:" & run.Port & "/cgi/"
    End Function

    ''' <summary>A task's command for one stage (PreTask, PreSearch, PostSearch, PostTask) with its wait and halt.</summary>
    Private Shared Sub SetCommand(ByVal uid As Integer, ByVal stage As String, ByVal command As String, ByVal wait As Boolean, ByVal halt As Boolean)
        ' The stage name becomes a column prefix by putting an underscore before each inner
        ' capital and lowering the case: "PreTask" becomes "Pre_Task" and then "pre_task", giving
        ' pre_task_command, pre_task_wait and pre_task_halt.
        Dim column As String = Regex.Replace(stage, "(.)([A-Z])", "$1_$2").ToLower()
        EngineRun.SetTaskField(uid, column & "_command", command)
        ' The wait and halt flags are stored as 1 or 0.
        EngineRun.SetTaskField(uid, column & "_wait", If(wait, 1, 0))
        EngineRun.SetTaskField(uid, column & "_halt", If(halt, 1, 0))
    End Sub

    <Fact>
    Public Sub User_commands_run_at_their_four_stages_with_their_tags_replaced_and_the_export_written()
        Dim record As String = Script("cmd", "record.sh", "commands.txt", 0)
        ' A second copy in a folder whose name contains a space is quoted at the PreTask stage, to
        ' show that a quoted program path with a space still runs. Both copies append to the same
        ' commands.txt.
        Dim quoted As String = Script("my commands", "record.sh", "commands.txt", 0)
        Dim f As String = m_Run.WriteMgf("tagged.mgf", 501.25)
        EngineRun.AddTask(41, "commands", "new", Nothing, files:={f})
        SetCommand(41, "PreTask", """" & quoted & """ PreTask <taskname> <parameters>", True, True)
        SetCommand(41, "PreSearch", record & " PreSearch <datafilename> <datafilepath>", True, True)
        SetCommand(41, "PostSearch", record & " PostSearch <resulturl> <resultfilepath> <resultfilename> ""<exportfilepath>""", True, True)
        SetCommand(41, "PostTask", record & " PostTask <taskname>", True, True)
        ' The CSV export is requested so that a file exists for the PostSearch <exportfilepath>
        ' tag to name.
        EngineRun.SetTaskField(41, "export_fields", "export_format=CSV")
        ' The run request comes last, after the commands and export fields are all in the task
        ' row.
        EngineRun.SetRequest(41, "Run")

        ' The wait is bounded at 120; if it expires, the engine log becomes the failure message.
        Assert.True(EngineRun.WaitUntil(Function() EngineRun.EventLogged(41, "Task completed"), 120), m_Run.EngineLog())
        Dim r As DaemonResultRow = EngineRun.Results(41).Single()
        Dim calls As String() = CallLines("commands.txt")
        ' There is one data file, so every stage runs exactly once and four lines are written, one
        ' per stage.
        Assert.Equal(4, calls.Length)
        ' <taskname> is replaced by the task label and <parameters> by the parameter set name
        ' "ms2".
        Assert.Equal("PreTask commands ms2", calls(0))
        ' <datafilename> gives the file name alone and <datafilepath> gives the full path.
        Assert.Equal("PreSearch tagged.mgf " & f, calls(1))
        ' Group 1 is the result URL. Group 2 is the relative result path, for example ../data/
        ' then an eight-digit folder then /F000123.dat. The back-reference \3 demands that
        ' <resultfilename> equal that file name, and group 5 is the export path, whose quotes the
        ' shell removed.
        Dim m As Match = Regex.Match(calls(2), "^PostSearch (\S+) (\.\./data/\d{8}/(F\d{6}\.dat)) (\3) (.+)$")
        Assert.True(m.Success, calls(2))
        Assert.Equal(r.result_url, m.Groups(1).Value)
        ' The result URL is the base URL plus master_results.pl?file= plus the same relative path
        ' that <resultfilepath> received.
        Assert.Equal(BaseUrl(m_Run) & "master_results.pl?file=" & m.Groups(2).Value, r.result_url)
        Dim export As String = m.Groups(5).Value
        ' The export is written under appdata/MGF in a folder named from the task UID and label,
        ' here "41 commands".
        Assert.StartsWith(Path.Combine(m_Run.Folder, "appdata", "MGF", "41 commands") & "/", export)
        ' The CSV export names the result file by its relative path.
        Assert.Contains("Result file," & m.Groups(2).Value, File.ReadAllText(export))
        Assert.Equal("PostTask commands", calls(3))
    End Sub

    <Fact>
    Public Sub A_failing_command_pauses_its_task_only_when_waited_for_with_halt()
        ' Both scripts exit with code 3; the slow one sleeps 30 before writing its line to
        ' halt.txt.
        Dim fail As String = Script("cmd", "fail.sh", "halt.txt", 3)
        Dim slow As String = Script("cmd", "slow.sh", "halt.txt", 3, sleep:=30)
        Dim f As String = m_Run.WriteMgf("halt.mgf", 501.25)
        Dim g As String = m_Run.WriteMgf("halt2.mgf", 702.5)
        ' Tasks 51 to 54 each fail at a different stage with both wait and halt set. Each has two
        ' files, so the PreSearch and PostSearch pauses can be told apart by how many files were
        ' searched.
        For Each t In {(51, "PreTask"), (52, "PreSearch"), (53, "PostSearch"), (54, "PostTask")}
            EngineRun.AddTask(t.Item1, "halt " & t.Item2, "new", Nothing, files:={f, g})
            SetCommand(t.Item1, t.Item2, fail & " " & t.Item2, True, True)
        Next
        ' Task 55 waits but does not halt, and task 56 halts but does not wait. This covers both
        ' cases in which a failing command must not pause its task.
        EngineRun.AddTask(55, "no halt", "new", Nothing, files:={f})
        SetCommand(55, "PreSearch", fail & " NoHalt", True, False)
        EngineRun.AddTask(56, "no wait", "new", Nothing, files:={f})
        SetCommand(56, "PreSearch", slow & " NoWait", False, True)
        For uid As Integer = 51 To 56
            EngineRun.SetRequest(uid, "Run")
        Next

        Assert.True(EngineRun.WaitForStatus("paused", 51, 52, 53, 54), m_Run.EngineLog())
        Assert.True(EngineRun.WaitForStatus("completed", 55, 56), m_Run.EngineLog())
        ' Only tasks whose command was waited for have a return value to log, so task 56 is left
        ' out.
        For uid As Integer = 51 To 55
            Assert.Contains("Return value from " & fail & " was 3", EngineRun.Events(uid))
        Next
        ' Paused before any search, before the first search, after the first search, after the last.
        Assert.Empty(EngineRun.Results(51))
        ' A PreSearch pause leaves a result row for the first file, but it has no result URL
        ' because the search never ran.
        Assert.Null(EngineRun.Results(52).Single().result_url)
        ' A PostSearch pause comes after the first search, so exactly one result has a URL.
        Assert.Single(EngineRun.Results(53), Function(r) r.result_url IsNot Nothing)
        ' A PostTask pause comes after both files were searched.
        Assert.Equal(2, EngineRun.Results(54).Where(Function(r) r.result_url IsNot Nothing).Count())
        ' Without halt the failure is only logged, and the search still returns a hit.
        Assert.StartsWith("SIM", EngineRun.Results(55).Single().accession)
        ' The task that does not wait is searched while its command still sleeps.
        Assert.StartsWith("SIM", EngineRun.Results(56).Single().accession)
        ' Task 56 completed before its slow command finished sleeping and wrote its line.
        Assert.DoesNotContain("NoWait", CallLines("halt.txt"))
    End Sub

    <Fact>
    Public Sub A_search_the_server_fails_leaves_error_and_the_servers_error_text_in_its_result()
        Using conn As MascotDBConnection = EngineRun.Db()
            ' The "ms2" set is copied under a new label with a database the server does not know,
            ' so that only this task's search fails.
            Dim p As DaemonParamsRow = New DaemonParamsTable(conn).GetParameterSetWithLabel("ms2")
            p.parameter_set_label = "missing db"
            p.DB = "NoSuchDB"
            Call New DaemonParamsTable(conn).AddNew(p)
        End Using
        ' This AddTask passes "Run" as the request, so the task starts without a separate
        ' SetRequest call.
        EngineRun.AddTask(61, "failing", "new", "Run", parameterSet:="missing db", files:={m_Run.WriteMgf("fails.mgf", 501.25)})

        ' A failed search ends with the task completed, not paused.
        Assert.True(EngineRun.WaitForStatus("completed", 61), m_Run.EngineLog())
        Dim r As DaemonResultRow = EngineRun.Results(61).Single()
        Dim sText As String = ""
        ' The server's own last_error text for the task is fetched here to compare with what the
        ' engine stored; GetHttpDocWrapper returns True on success and puts the body in sText.
        Assert.True(GetHttpDocWrapper(BaseUrl(m_Run) & "client.pl?last_error&task_id=" & r.mascot_task_id, False, sText, "test"))
        Assert.StartsWith("Error 101: database NoSuchDB", sText)
        ' The failed search's result row holds "<error>" as accession and the server's text as
        ' title, with no URL.
        Assert.Equal("<error>", r.accession)
        Assert.Equal(sText, r.title_text)
        Assert.Null(r.result_url)
        Assert.Contains("Search failed: " & sText, EngineRun.Events(61))
    End Sub

    <Fact>
    Public Sub The_error_text_comes_from_ms_geterror_when_the_server_has_no_last_error_or_is_older_than_2_5_1()
        Dim sGeneral As String = ""
        ' The general text for error 102 is the reference both later calls must fall back to.
        Assert.True(GetHttpDocWrapper(BaseUrl(m_Run) & "ms-geterror.exe?102", False, sGeneral, "test"))
        Dim url As String = BaseUrl(m_Run)
        Dim num As Short = 102
        ' The stand-in has never handed out task 999999, so its last_error is a problem line.
        Assert.Equal(sGeneral, Service.modGlobal.GetMascotErrorText(url, num, "999999", "2.8.3"))
        ' A version older than 2.5.1 takes the general text even though a task id is given.
        Assert.Equal(sGeneral, Service.modGlobal.GetMascotErrorText(url, num, "1001", "2.4.0"))
    End Sub

    <Fact>
    Public Sub Every_event_of_tasks_running_at_once_reaches_the_event_table_and_each_result_holds_its_files_last_event()
        ' The three tasks share the same two files and run at once, so their events interleave in
        ' the log.
        Dim files As String() = {m_Run.WriteMgf("e1.mgf", 501.25), m_Run.WriteMgf("e2.mgf", 702.5)}
        For uid As Integer = 71 To 73
            EngineRun.AddTask(uid, "events " & uid, "new", "Run", files:=files)
        Next

        Assert.True(EngineRun.WaitUntil(Function() Enumerable.Range(71, 3).All(Function(u) EngineRun.EventLogged(u, "Task completed")), 120), m_Run.EngineLog())
        For uid As Integer = 71 To 73
            ' The CSV event log in appdata is read back, filtered to this task.
            Dim inFile = EngineRun.EventsInFile(Path.Combine(m_Run.Folder, "appdata", "Mascot_Daemon_Event_Log.csv"), uid)
            ' The table must hold the same messages in the same order as the file, so no event is
            ' lost or reordered when tasks log concurrently.
            Assert.Equal(inFile.Select(Function(e) e.Message), EngineRun.Events(uid))
            For Each r As DaemonResultRow In EngineRun.Results(uid)
                ' The last file event is matched by file name only, because the result row stores
                ' the input path.
                Dim last As String = inFile.Last(Function(e) e.File = Path.GetFileName(r.input_data_file)).Message
                ' The result's event_log_message ends with that last message after some prefix and
                ' a space.
                Assert.EndsWith(" " & last, r.event_log_message)
            Next
        Next
    End Sub
End Class

''' <summary>
''' The start command's run with --security for the search server stand-in and the user name and
''' password of admin (who may do every security task) in the preferences, the password as
''' Utilities.Encrypt writes it.
''' </summary>
Public Class SecureEngineRun
    Inherits EngineRun

    Public Sub New()
        ' The base run is built from the Service project with --security on its command line.
        MyBase.New("Service/src", "Service.exe", "--security")
    End Sub

    Protected Overrides Sub Configure(ByVal registry As String)
        ' The user name and the encrypted password go into the run's registry folder so that the
        ' engine can log in.
        SetValue(registry, "mascotdaemon/preferences", "MascotUserName", "admin")
        SetValue(registry, "mascotdaemon/preferences", "MascotPassword", Encrypt("admin"))
    End Sub

    ''' <summary>A string value under LocalMachine\Software\QuasaNix\&lt;key&gt; of a registry folder (values.xml).</summary>
    Public Shared Sub SetValue(ByVal registry As String, ByVal key As String, ByVal name As String, ByVal value As String)
        ' The registry is modelled as folders below LocalMachine/software, one values.xml per key.
        Dim dir As String = Path.Combine(registry, "LocalMachine", "software", "quasanix", key)
        Dim sValues As String = Path.Combine(dir, "values.xml")
        Directory.CreateDirectory(dir)
        Dim doc As New Xml.XmlDocument()
        ' An existing values.xml is loaded so that earlier values survive; otherwise an empty
        ' values element is started.
        If File.Exists(sValues) Then doc.Load(sValues) Else doc.LoadXml("<values/>")
        Dim v As Xml.XmlElement = CType(doc.SelectSingleNode("/values/value[@name='" & name & "']"), Xml.XmlElement)
        ' A name not yet present gets a new string-typed element, and an existing one is
        ' overwritten, so repeated calls update a value instead of duplicating it.
        If v Is Nothing Then
            v = doc.CreateElement("value")
            v.SetAttribute("name", name)
            v.SetAttribute("type", "string")
            doc.DocumentElement.AppendChild(v)
        End If
        v.InnerText = value
        doc.Save(sValues)
    End Sub

    ''' <summary>The key=value lines of a result file the stand-in wrote.</summary>
    Public Function ResultFile(ByVal r As DaemonResultRow) As Dictionary(Of String, String)
        ' The path after file=../data/ in the result URL is looked up under the server's data
        ' folder of the run.
        Dim rel As String = Regex.Match(r.result_url, "file=\.\./data/(.+)$").Groups(1).Value
        ' Lines without "=" are skipped, and each line is split at its first "=", so values may
        ' themselves contain "=".
        Return File.ReadAllLines(Path.Combine(Folder, "server", "data", rel)).Where(Function(l) l.Contains("=")) _
            .ToDictionary(Function(l) l.Substring(0, l.IndexOf("="c)), Function(l) l.Substring(l.IndexOf("="c) + 1))
    End Function
End Class

''' <summary>Login, session id, permission to use the daemon, searching as another user.</summary>
Public Class SecurityTests
    Implements IClassFixture(Of SecureEngineRun)

    Private ReadOnly m_Run As SecureEngineRun

    Public Sub New(ByVal run As SecureEngineRun)
        m_Run = run
    End Sub

    <Fact>
    Public Sub With_security_on_the_task_logs_in_sends_its_session_on_every_request_and_searches_as_the_user_it_names()
        EngineRun.AddTask(81, "as admin", "new", Nothing, files:={m_Run.WriteMgf("admin.mgf", 501.25)})
        EngineRun.AddTask(82, "as daemon", "new", Nothing, files:={m_Run.WriteMgf("daemon.mgf", 702.5)})
        ' Task 82 asks to search as user id 2, and task 81 leaves the field unset.
        EngineRun.SetTaskField(82, "mascot_user_id", "2")
        EngineRun.SetRequest(81, "Run")
        EngineRun.SetRequest(82, "Run")

        Assert.True(EngineRun.WaitUntil(Function() EngineRun.EventLogged(81, "Task completed") AndAlso EngineRun.EventLogged(82, "Task completed"), 120), m_Run.EngineLog())
        Dim admin = m_Run.ResultFile(EngineRun.Results(81).Single())
        Dim daemon = m_Run.ResultFile(EngineRun.Results(82).Single())
        ' Both searches log in as admin; only task 82's result file carries userid 2, and task
        ' 81's has an empty userid.
        Assert.Equal(("admin", ""), (admin("user"), admin("userid")))
        Assert.Equal(("admin", "2"), (daemon("user"), daemon("userid")))
        Assert.Contains("Searching as user daemon", EngineRun.Events(82))

        ' Each request of the searches carries a session, and each session that fetched a result is logged out.
        Dim log As String() = File.ReadAllLines(Path.Combine(m_Run.Folder, "server.log"))
        ' One request of each kind must appear, covering task listing, user lookup, task id
        ' creation, submission, status polling and result fetches.
        Dim kinds As String() = {"MS_TASKS", "MS_USERS", "create_task_id", "nph-mascot", "status&task_id", "/data/"}
        Dim requests = log.Where(Function(l) kinds.Any(Function(k) l.Contains(k))).ToList()
        Assert.All(kinds, Sub(k) Assert.Contains(requests, Function(l) l.Contains(k)))
        ' A session id is 20 lowercase hex characters after "sessionID=" or "sessionID+".
        Dim session = Function(l As String) Regex.Match(l, "sessionID[=+]([0-9a-f]{20})").Groups(1).Value
        Assert.All(requests, Sub(l) Assert.NotEqual("", session(l)))
        For Each l As String In requests.Where(Function(x) x.Contains("/data/"))
            ' Each session used to fetch a result file must appear in a logout request.
            Assert.Contains(log, Function(x) x.EndsWith("action=logout&sessionID=" & session(l)))
        Next
    End Sub

    <Fact>
    Public Sub A_refused_login_or_a_user_without_the_daemon_task_pauses_the_task_and_one_who_may_not_search_as_another_searches_as_himself()
        Dim users As String = Path.Combine(m_Run.Folder, "server", "users.txt")
        Dim original As String = File.ReadAllText(users)
        ' The admin line is replaced whole to change one field at a time; asserting its presence
        ' first makes sure each Replace really changes the file.
        Const admin As String = "admin|admin|1|0|Administrator|admin@localhost|all"
        Assert.Contains(admin, original)
        Try
            ' The password field is changed, so the engine's stored admin password no longer
            ' matches and the login is refused.
            File.WriteAllText(users, original.Replace(admin, "admin|other|1|0|Administrator|admin@localhost|all"))
            EngineRun.AddTask(91, "wrong password", "new", "Run", files:={m_Run.WriteMgf("r1.mgf", 501.25)})
            Assert.True(EngineRun.WaitUntil(Function() EngineRun.Task(91).task_status = "paused", 60), m_Run.EngineLog())
            Assert.Contains("(MDS1169) A user name and password are required to login to this Mascot Server", EngineRun.Events(91))

            ' The correct password comes back with a different last field, and with it the server
            ' refuses admin the daemon.
            File.WriteAllText(users, original.Replace(admin, "admin|admin|1|0|Administrator|admin@localhost|1,2"))
            EngineRun.AddTask(92, "not permitted", "new", "Run", files:={m_Run.WriteMgf("r2.mgf", 501.25)})
            Assert.True(EngineRun.WaitUntil(Function() EngineRun.Task(92).task_status = "paused", 60), m_Run.EngineLog())
            Assert.Contains("User admin is not permitted to use the daemon on " & SearchJobTests.BaseUrl(m_Run), EngineRun.Events(92))

            ' With this last field the daemon runs, but the request to search as user 2 is turned
            ' down.
            File.WriteAllText(users, original.Replace(admin, "admin|admin|1|0|Administrator|admin@localhost|19"))
            EngineRun.AddTask(93, "not as another", "new", Nothing, files:={m_Run.WriteMgf("r3.mgf", 501.25)})
            EngineRun.SetTaskField(93, "mascot_user_id", "2")
            EngineRun.SetRequest(93, "Run")
            Assert.True(EngineRun.WaitUntil(Function() EngineRun.Task(93).task_status = "completed", 120), m_Run.EngineLog())
            Assert.Contains("User admin may not search as another user; searching as admin", EngineRun.Events(93))
            ' The result file records userid 1, not the requested 2.
            Assert.Equal("1", m_Run.ResultFile(EngineRun.Results(93).Single())("userid"))
        Finally
            ' The users file is restored in Finally so that later tests can log in even when an
            ' assertion failed.
            File.WriteAllText(users, original)
        End Try
        ' These checks come after the restore, so a failure here cannot leave the users file
        ' changed.
        Assert.Empty(EngineRun.Results(91))
        Assert.Empty(EngineRun.Results(92))
    End Sub
End Class

''' <summary>
''' With CommandLineMode AutoDetect (the engine's default) and the stand-in's local install
''' registered under MonitorFolder, a search is piped to the install's cgi program, with the session
''' of the secured stand-in, and polled over HTTP as usual.
''' </summary>
Public Class LocalExecutionTests
    Implements IClassFixture(Of SecureEngineRun)

    Private ReadOnly m_Run As SecureEngineRun

    Public Sub New(ByVal run As SecureEngineRun)
        m_Run = run
        ' xUnit builds a new test class for each test, so the existence check keeps the local
        ' install from being made more than once per run folder.
        Dim install As String = Path.Combine(run.Folder, "install")
        If Not Directory.Exists(install) Then
            ' The script gets the install folder, the server folder of the run and the folder of
            ' the built search server program.
            Dim args As String() = {Path.Combine(RepoRoot(), "stubs", "SearchServer", "make-local-install.sh"), install,
                                    Path.Combine(run.Folder, "server"), Path.GetDirectoryName(EngineRun.BuildOutput("stubs/SearchServer", "SearchServer.exe"))}
            Dim p As Process = Process.Start("/bin/sh", """" & String.Join(""" """, args) & """")
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
            ' MonitorFolder points the engine at the install's bin folder, where it finds the cgi
            ' program to run locally.
            SecureEngineRun.SetValue(Path.Combine(run.Folder, "registry"), "mascot/1.00", "MonitorFolder", Path.Combine(install, "bin"))
        End If
    End Sub

    <Fact>
    Public Sub The_search_is_piped_to_the_local_installs_cgi_program_and_polled_as_usual()
        EngineRun.AddTask(101, "local", "new", "Run", files:={m_Run.WriteMgf("local.mgf", 501.25)})

        Assert.True(EngineRun.WaitUntil(Function() EngineRun.EventLogged(101, "Task completed"), 120), m_Run.EngineLog())
        Dim events As List(Of String) = EngineRun.Events(101)
        ' This event shows the search went through the command line and not through an HTTP
        ' submission.
        Assert.Contains("Search submitted at command line", events)
        Assert.Contains(events, Function(m) m.StartsWith("Search complete: 2 queries, 1 hits"))
        Dim r As DaemonResultRow = EngineRun.Results(101).Single()
        Assert.StartsWith("SIM", r.accession)
        ' The search still runs as admin, which shows the secured session reached the local
        ' program.
        Assert.Equal("admin", m_Run.ResultFile(r)("user"))
        ' No nph-mascot request reaches the server log, so submission never went over HTTP, while
        ' polling still did.
        Assert.DoesNotContain(File.ReadAllLines(Path.Combine(m_Run.Folder, "server.log")), Function(l) l.Contains("nph-mascot"))
    End Sub
End Class

''' <summary>
''' The start command's run with DAEMON_ENGINE=5: the engine on the embedded database (the provider
''' stand-in on a SQLite file holding schema/sqlite.sql), its parameter set "ms2" there.
''' </summary>
Public Class Engine5Run
    Inherits EngineRun

    Public Connect As String

    Protected Overrides Sub Configure(ByVal registry As String)
        ' A new embedded database file is made for the run, and the parameter set is added to it
        ' before the engine starts.
        Connect = NewEngine5Db()
        AddParameterSet(Db5())
        SecureEngineRun.SetValue(registry, "mascotdaemon/preferences", "OdbcDbEngine", "5")
        ' The database value is the text between the first and last single quotes of the
        ' connection string.
        SecureEngineRun.SetValue(registry, "mascotdaemon/preferences", "OdbcDbDatabase", Regex.Match(Connect, "'(.*)'").Groups(1).Value)
    End Sub

    Public Function Db5() As MascotDBConnection
        ' A new connection is built on each call, and each caller disposes it with Using.
        Return New MascotDBConnection(Connect, MascotDBConnection.eDbEngine.VistaDB)
    End Function

    ''' <summary>
    ''' Readiness is judged by the "Engine initialised" event in the embedded database's event
    ''' table, not in the default one.
    ''' </summary>
    Protected Overrides Function Initialised() As Boolean
        Using conn As MascotDBConnection = Db5()
            Dim events As New DaemonEventTable(conn)
            events.Reload()
            Return events.Any(Function(e) e.message = "Engine initialised")
        End Using
    End Function
End Class

''' <summary>The batch search on engine 5.</summary>
Public Class Engine5Tests
    Implements IClassFixture(Of Engine5Run)

    Private ReadOnly m_Run As Engine5Run

    Public Sub New(ByVal run As Engine5Run)
        m_Run = run
    End Sub

    <Fact>
    Public Sub A_batch_task_for_two_MGF_files_is_searched_on_the_embedded_database()
        Dim files = {m_Run.WriteMgf("first.mgf", 501.25), m_Run.WriteMgf("second.mgf", 702.5)}
        Dim uid As Integer
        Using conn As MascotDBConnection = m_Run.Db5()
            Dim t As New DaemonTaskRow With {.task_label = "embedded", .task_status = "new", .schedule_type = "now", .parameter_set = "ms2",
                                             .import_filter = "--- None ---", .computer_name = Environment.MachineName, .user_name = Environment.UserName}
            Dim tasks As New DaemonTaskTable(conn)
            ' AddNew returns the new task's UID, which the file rows then reference.
            uid = tasks.AddNew(t)
            For Each f As String In files
                ' Each file's next action is set to the current time, before the run request is
                ' made.
                Call New DaemonFileTable(conn, uid).AddNew(New DaemonFileRow With {.task_UID = uid, .file_name = f, .next_action = Now})
            Next
            tasks.SetTaskActionRequest(uid, "Run")
        End Using

        ' Events and results are read through Db5, because this engine writes to the embedded
        ' database.
        Assert.True(EngineRun.WaitUntil(Function() EngineRun.Events(uid, m_Run.Db5()).Contains("Task completed"), 120), m_Run.EngineLog())
        Using conn As MascotDBConnection = m_Run.Db5()
            Assert.Equal("completed", New DaemonTaskTable(conn).GetTask(uid).task_status)
        End Using
        Dim results As List(Of DaemonResultRow) = EngineRun.Results(uid, m_Run.Db5())
        ' Both lists are sorted, so the comparison does not depend on the order in which files
        ' were searched.
        Assert.Equal(files.OrderBy(Function(f) f), results.Select(Function(r) r.input_data_file).OrderBy(Function(f) f))
        For Each r As DaemonResultRow In results
            Assert.StartsWith("SIM", r.accession)
            Assert.StartsWith(SearchJobTests.BaseUrl(m_Run) & "master_results.pl?file=../data/", r.result_url)
            ' Each result comment is the task label, a space and the data file's name.
            Assert.Equal("embedded " & Path.GetFileName(r.input_data_file), r.result_comment)
        Next
    End Sub
End Class
