Imports System.Globalization
Imports MascotDataAccess
Imports MascotLib

''' <summary>
''' The engine's task kinds (timed and "after" tasks, monitor tasks, follower
''' tasks and follow-up, search parameters from the parameters table), each run by the engine
''' process of the EngineRun fixture on input made for it.
''' </summary>
Public Class TaskJobTests
    Implements IClassFixture(Of EngineRun)

    ''' <summary>
    ''' The class fixture shared by every test here; it supplies the folder that input files are
    ''' written under and the engine log used as the failure message when a wait times out.
    ''' </summary>
    Private ReadOnly m_Run As EngineRun

    ''' <summary>
    ''' xUnit passes the one EngineRun of the class fixture, so all tests here add tasks to the same
    ''' engine and database. Each test uses its own task uids (41–42, 51–52, 61–63, 71–73) so their
    ''' rows stay apart.
    ''' </summary>
    Public Sub New(ByVal run As EngineRun)
        m_Run = run
    End Sub

    ''' <summary>
    ''' Keeps the task's result rows whose input_data_file equals the given path exactly and whose
    ''' result_url is set, so rows without a result link are dropped. Callers pass the full path
    ''' that WriteMgfQueries or WriteMgf returned. ParFileTaskTests uses it too.
    ''' </summary>
    Friend Shared Function Searched(ByVal uid As Integer, ByVal file As String) As List(Of DaemonResultRow)
        Return EngineRun.Results(uid).Where(Function(r) r.input_data_file = file AndAlso r.result_url IsNot Nothing).ToList()
    End Function

    ''' <summary>
    ''' Creates any missing folders under the fixture folder, writes the requested number of query
    ''' blocks, and returns the full path. That path is what task file lists and Searched compare
    ''' against.
    ''' </summary>
    Private Function WriteMgfQueries(ByVal relPath As String, ByVal queries As Integer) As String
        Dim f As String = Path.Combine(m_Run.Folder, relPath)
        Directory.CreateDirectory(Path.GetDirectoryName(f))
        Using w As New StreamWriter(f)
            For q As Integer = 1 To queries
                AppendQuery(w, q)
            Next
        End Using
        Return f
    End Function

    ''' <summary>
    ''' Each block ends its lines with LF, and PEPMASS grows by 31.5 per query, so q=1 gives 481.75
    ''' and q=3 gives 544.75. The invariant culture keeps a dot as the decimal separator whatever
    ''' the machine's locale.
    ''' </summary>
    Private Shared Sub AppendQuery(ByVal w As TextWriter, ByVal q As Integer)
        w.Write("BEGIN IONS" & vbLf & "TITLE=q" & q & vbLf & "PEPMASS=" & (450.25 + 31.5 * q).ToString(CultureInfo.InvariantCulture) &
                vbLf & "CHARGE=2+" & vbLf & "210.1 9" & vbLf & "320.2 7" & vbLf & "END IONS" & vbLf)
    End Sub

    <Fact>
    Public Sub A_timed_task_waits_for_its_start_time_and_an_after_task_for_the_task_it_names()
        Dim timedFile As String = WriteMgfQueries("data/timed.mgf", 1)
        Dim afterFile As String = WriteMgfQueries("data/after.mgf", 2)
        ' The start time is 25 s ahead, which leaves time for both tasks to be picked up and still
        ' be waiting when the first checks run 2 s before it.
        Dim startAt As Date = Now.AddSeconds(25)
        EngineRun.AddTask(41, "timed", "new", Nothing, schedule:="timed", files:={timedFile})
        EngineRun.SetTaskField(41, "start_time", startAt)
        EngineRun.AddTask(42, "after timed", "new", Nothing, schedule:="after", files:={afterFile})
        ' Task 42's own start time is already reached, so only its start_after value naming task
        ' 41 holds it back.
        EngineRun.SetTaskField(42, "start_time", Now)
        EngineRun.SetTaskField(42, "start_after", "41 timed")
        For Each uid As Integer In {41, 42}
            EngineRun.SetRequest(uid, "Run")
        Next

        ' The result of this wait is not checked because it ends on the clock alone. Two seconds
        ' before the start time, neither task may have a result row, and task 41 must be running
        ' but not yet searched.
        EngineRun.WaitUntil(Function() Now >= startAt.AddSeconds(-2), 30)
        Assert.Empty(EngineRun.Results(41))
        Assert.Empty(EngineRun.Results(42))
        Assert.Equal("running", EngineRun.Task(41).task_status)

        ' Task 42 can only complete after task 41 has finished, so this one wait covers both
        ' tasks.
        Assert.True(EngineRun.WaitUntil(Function() EngineRun.Task(42).task_status = "completed", 90), m_Run.EngineLog())
        Dim timed As DaemonResultRow = Searched(41, timedFile).Single()
        ' A submission up to 1 s before the start time is accepted, which allows for rounding
        ' between the test's clock and the stored time.
        Assert.True(timed.submitted.Value >= startAt.AddSeconds(-1), "searched at " & timed.submitted.Value & ", start time " & startAt)
        Assert.Equal("completed", EngineRun.Task(41).task_status)
        ' The after task's search may be submitted no earlier than the moment the timed task's
        ' search returned.
        Assert.True(Searched(42, afterFile).Single().submitted.Value >= timed.returned.Value)
    End Sub

    <Fact>
    Public Sub Monitor_tasks_search_new_files_once_stable_by_pattern_and_sub_folders()
        ' Task 51 watches the parent of deep, the "watched" folder, including its sub-folders.
        ' Task 52 watches "flat" and has no sub_directories field set.
        Dim deep As String = Path.Combine(m_Run.Folder, "watched", "deep")
        Dim flat As String = Path.Combine(m_Run.Folder, "flat")
        ' These files exist before either task starts. With new_files_only, task 51 lists both of
        ' its files but must never search them. Task 52 searches flat/old.mgf but not the file in
        ' flat/sub.
        Dim oldTop As String = WriteMgfQueries("watched/old.mgf", 1)
        Dim oldSub As String = WriteMgfQueries("watched/deep/old.mgf", 1)
        Dim flatOld As String = WriteMgfQueries("flat/old.mgf", 2)
        Dim flatSub As String = WriteMgfQueries("flat/sub/ignored.mgf", 2)
        EngineRun.AddTask(51, "new files, sub-folders", "new", Nothing, schedule:="monitor", monitorFolder:=Path.GetDirectoryName(deep))
        EngineRun.SetTaskField(51, "sub_directories", 1)
        EngineRun.SetTaskField(51, "new_files_only", 1)
        EngineRun.AddTask(52, "all files, one folder", "new", Nothing, schedule:="monitor", monitorFolder:=flat)
        EngineRun.SetRequest(51, "Run")
        EngineRun.SetRequest(52, "Run")
        ' The wait ends when task 52 has searched its old file and task 51 has recorded its two
        ' pre-existing files, so every file written after this point counts as new.
        Assert.True(EngineRun.WaitUntil(Function() Searched(52, flatOld).Any() AndAlso EngineRun.Files(51).Count = 2, 60), m_Run.EngineLog())

        ' Files copied in while the tasks run: one of another pattern, one growing for longer than
        ' the size check delay (LockedOutDelay 5 s), searched once with all its queries.
        File.WriteAllText(Path.Combine(deep, "notes.txt"), "not a peak list")
        ' Six queries are written 2.5 s apart, about 15 s of growth, so the file is longer than
        ' the size check delay. It must be searched once, after it stops growing, with all 6
        ' queries.
        Dim grown As String = Path.Combine(deep, "grown.mgf")
        Using w As New StreamWriter(grown)
            For q As Integer = 1 To 6
                AppendQuery(w, q)
                w.Flush()
                Threading.Thread.Sleep(2500)
            Next
        End Using
        Dim fresh As String = WriteMgfQueries("watched/fresh.mgf", 1)
        Assert.True(EngineRun.WaitUntil(Function() Searched(51, grown).Any() AndAlso Searched(51, fresh).Any(), 90), m_Run.EngineLog())
        ' Eight more seconds give any repeated or late search time to appear before the exact-set
        ' assertions below.
        Threading.Thread.Sleep(8000)

        ' Task 51's results must be exactly fresh and grown: neither old file, not notes.txt, and
        ' grown only once.
        Assert.Equal({fresh, grown}.OrderBy(Function(f) f), EngineRun.Results(51).Select(Function(r) r.input_data_file).OrderBy(Function(f) f))
        Assert.EndsWith("(6 queries)", Searched(51, grown).Single().title_text)
        Assert.Equal({flatOld}, EngineRun.Results(52).Select(Function(r) r.input_data_file))
        ' Both monitor tasks are still running on the shared engine, so they are set to Pause at
        ' the end.
        For Each uid As Integer In {51, 52}
            EngineRun.SetRequest(uid, "Pause", seen:=True)
        Next
    End Sub

    <Fact>
    Public Sub Weak_results_go_to_the_follower_task_or_are_repeated_fu_number_times()
        Dim weak As String = WriteMgfQueries("data/weak.mgf", 1)
        Dim strong As String = WriteMgfQueries("data/strong.mgf", 10)
        Dim again As String = WriteMgfQueries("data/again.mgf", 1)
        ' The follower is created with request Run and must be running before the leader can hand
        ' results to it.
        EngineRun.AddTask(61, "follower", "new", "Run", schedule:="follower")
        Assert.True(EngineRun.WaitUntil(Function() EngineRun.Task(61).task_status = "running", 30))
        ' The leader names task 61 as its follow-up with fu_score 50. weak (1 query) scores below
        ' 50 and is passed on to the follower. strong (10 queries) scores at or above 100 and is
        ' not.
        EngineRun.AddTask(62, "leader", "new", Nothing, fuTask:="61 follower", files:={weak, strong})
        EngineRun.SetTaskField(62, "fu_score", 50)
        ' Task 63 has no follower task. With follow_up, fu_repeat, fu_number 1 and a minutes
        ' interval, its weak search is repeated once, so two searches are expected.
        EngineRun.AddTask(63, "repeated", "new", Nothing, files:={again})
        EngineRun.SetTaskField(63, "follow_up", 1)
        EngineRun.SetTaskField(63, "fu_repeat", 1)
        EngineRun.SetTaskField(63, "fu_number", 1)
        EngineRun.SetTaskField(63, "fu_interval", "minutes")
        EngineRun.SetTaskField(63, "fu_score", 50)
        EngineRun.SetRequest(62, "Run")
        EngineRun.SetRequest(63, "Run")

        ' 10 queries score at least 100, one query at most 46 (the stand-in's rule).
        Assert.True(EngineRun.WaitUntil(Function() Searched(61, weak).Any() AndAlso EngineRun.Task(62).task_status = "completed", 90), m_Run.EngineLog())
        ' The leader searches both files, but only weak reaches the follower, and the follower
        ' stays running.
        Assert.Equal({strong, weak}, EngineRun.Results(62).Select(Function(r) r.input_data_file).OrderBy(Function(f) f))
        Assert.Equal({weak}, EngineRun.Results(61).Select(Function(r) r.input_data_file))
        Assert.Equal("running", EngineRun.Task(61).task_status)

        Assert.True(EngineRun.WaitUntil(Function() EngineRun.Task(63).task_status = "completed", 150), m_Run.EngineLog())
        Dim runs As List(Of DaemonResultRow) = Searched(63, again)
        Assert.Equal(2, runs.Count)
        ' The second submission must come at least 55 s after the first search returned: a
        ' one-minute interval with 5 s of slack.
        Assert.True((runs(1).submitted.Value - runs(0).returned.Value).TotalSeconds >= 55)
        EngineRun.SetRequest(61, "Pause", seen:=True)
    End Sub

    <Fact>
    Public Sub Table_parameters_fill_the_title_tags_filter_PMF_stop_masses_and_a_refused_set_pauses_its_task()
        ' Three parameter sets go into the table. "tagged" has a COM made only of tags. "pmf" is a
        ' PMF search with a 50 ppm tolerance. "library decoy" adds TestLibrary to DB and turns
        ' DECOY on.
        Using conn As MascotDBConnection = EngineRun.Db()
            Dim tagged As New DaemonParamsRow
            tagged.parameter_set_label = "tagged"
            tagged.COM = "<taskname>|<parameters>|<localhost>|<task_directory>|<datafilename>|<datafilepath>"
            tagged.DB = "SwissProt"
            tagged.SEARCH = "MIS"
            tagged.FORMAT = "Mascot generic"
            tagged.TOL = 10
            tagged.TOLU = "ppm"
            tagged.ITOL = 0.5
            tagged.ITOLU = "Da"
            Dim pmf As New DaemonParamsRow
            pmf.parameter_set_label = "pmf"
            pmf.COM = "pmf"
            pmf.DB = "SwissProt"
            pmf.SEARCH = "PMF"
            pmf.MASS = "Monoisotopic"
            pmf.TOL = 50
            pmf.TOLU = "ppm"
            Dim library As New DaemonParamsRow
            library.parameter_set_label = "library decoy"
            library.DB = "SwissProt,TestLibrary"
            library.SEARCH = "MIS"
            library.DECOY = "1"
            Dim table As New DaemonParamsTable(conn)
            For Each p As DaemonParamsRow In {tagged, pmf, library}
                table.AddNew(p)
            Next
        End Using
        ' TestLibrary is registered in server.dat as type SL, so the "library decoy" set asks for
        ' a decoy search on a spectral library, which the engine must refuse.
        File.AppendAllText(Path.Combine(m_Run.Folder, "appdata", "server.dat"), "TestLibrary SL" & vbLf)
        ' Stop masses (monoisotopic, average) made for this test: within 50 ppm of 1234.61 and
        ' 2000.80, not of 1500.71.
        File.WriteAllText(Path.Combine(m_Run.Folder, "appdata", "Mascot_Daemon_PMF_stop_masses.txt"),
                          "# monoisotopic,average" & vbLf & "1234.60,1235.40" & vbLf & "2000.85,2002.10" & vbLf & "1500.90,1501.80" & vbLf)
        ' Of these five masses, 1234.61 and 2000.80 lie within 50 ppm of stop masses and are
        ' removed, leaving 3 queries.
        Dim masses As String = Path.Combine(m_Run.Folder, "data", "masses.txt")
        File.WriteAllText(masses, "1000.52 30" & vbLf & "1234.61 20" & vbLf & "1500.71 50" & vbLf & "2000.80 10" & vbLf & "2500.33 5" & vbLf)
        Dim titled As String = WriteMgfQueries("data/titled.mgf", 1)
        Dim spectra As String = WriteMgfQueries("data/library.mgf", 1)

        ' After AddTask, file_comment is set to "QC" directly on task 71's file rows; it appears
        ' as " (QC)" after the data file path in the result comment.
        EngineRun.AddTask(71, "tags", "new", Nothing, parameterSet:="tagged", files:={titled})
        Using conn As MascotDBConnection = EngineRun.Db()
            Dim cmd As New Odbc.OdbcCommand("update Mascot_Daemon_Files set file_comment = ? where task_UID = ?", conn.GetMascotDB)
            cmd.Parameters.AddWithValue("comment", "QC")
            cmd.Parameters.AddWithValue("uid", 71)
            cmd.ExecuteNonQuery()
        End Using
        EngineRun.AddTask(72, "stop masses", "new", Nothing, parameterSet:="pmf", files:={masses})
        EngineRun.AddTask(73, "refused", "new", Nothing, parameterSet:="library decoy", files:={spectra})
        For Each uid As Integer In {71, 72, 73}
            EngineRun.SetRequest(uid, "Run")
        Next

        ' Task 73 must end paused rather than completed, because its parameter set is refused.
        Assert.True(EngineRun.WaitUntil(Function() {71, 72}.All(Function(k) EngineRun.Task(k).task_status = "completed") AndAlso
                                            EngineRun.Task(73).task_status = "paused", 90), m_Run.EngineLog())
        Dim taskFolder As String = Path.Combine(m_Run.Folder, "appdata", "MGF", "71 tags")
        ' Traced tag by tag: taskname→tags, parameters→tagged, localhost→machine name,
        ' task_directory→appdata/MGF/"71 tags", datafilename→titled.mgf, and datafilepath→the full
        ' path followed by " (QC)".
        Assert.Equal("tags|tagged|" & Environment.MachineName & "|" & taskFolder & "|titled.mgf|" & titled & " (QC)",
                     Searched(71, titled).Single().result_comment)
        Assert.EndsWith("(3 queries)", Searched(72, masses).Single().title_text)
        Assert.True(EngineRun.EventLogged(73, "Decoy search not allowed with spectral library"))
        Assert.Empty(EngineRun.Results(73))
    End Sub
End Class

''' <summary>A run whose search parameters come from .par files (ParametersFromFile=1).</summary>
Public Class ParFileEngineRun
    Inherits EngineRun

    ''' <summary>
    ''' The only change from the base run is that ParametersFromFile is set to 1 in the run's
    ''' registry.
    ''' </summary>
    Protected Overrides Sub Configure(ByVal registry As String)
        SecureEngineRun.SetValue(registry, "mascotdaemon/preferences", "ParametersFromFile", "1")
    End Sub
End Class

''' <summary>Search parameters with ParametersFromFile=1: parameter_set is the path of a KEY=value file.</summary>
Public Class ParFileTaskTests
    Implements IClassFixture(Of ParFileEngineRun)

    Private ReadOnly m_Run As ParFileEngineRun

    Public Sub New(ByVal run As ParFileEngineRun)
        m_Run = run
    End Sub

    <Fact>
    Public Sub A_par_file_gives_the_search_its_parameters_and_a_missing_one_is_refused()
        ' The fixture's table set "ms2" written as a file, with a blank line and two modifications.
        Dim par As String = Path.Combine(m_Run.Folder, "data", "ms2.par")
        ' The file includes a blank line and a trailing LF, and MODS holds two comma-separated
        ' modifications; every other line must still be read as KEY=value.
        File.WriteAllText(par, String.Join(vbLf, {"COM=par <taskname> <datafilename>", "DB=SwissProt", "SEARCH=MIS", "", "FORMAT=Mascot generic",
                                                 "CLE=Trypsin", "MASS=Monoisotopic", "TOL=10", "TOLU=ppm", "ITOL=0.5", "ITOLU=Da", "CHARGE=2+",
                                                 "MODS=Carbamidomethyl (C),Oxidation (M)", ""}))
        Dim f As String = m_Run.WriteMgf("from-par.mgf", 612.3)
        ' Task 82 points at a .par path that is never written.
        EngineRun.AddTask(81, "from file", "new", "Run", parameterSet:=par, files:={f})
        EngineRun.AddTask(82, "no file", "new", "Run", parameterSet:=Path.Combine(m_Run.Folder, "data", "none.par"), files:={f})

        Assert.True(EngineRun.WaitUntil(Function() EngineRun.Task(81).task_status = "completed", 60), m_Run.EngineLog())
        Dim r As DaemonResultRow = TaskJobTests.Searched(81, f).Single()
        Assert.Equal("par from file from-par.mgf", r.result_comment)
        ' The result file's path is the text after "file=../", whose length is 8. It is fetched
        ' from the fixture's local web server to read the parameters the engine sent.
        Dim resultFile As String = r.result_url.Substring(r.result_url.IndexOf("file=../") + 8)
        Dim sent As String
        Using wc As New Net.WebClient()
            sent = wc.DownloadString("http://127.0.0.1:" & m_Run.Port & "/" & resultFile)
        End Using
        ' Each sent parameter must appear as a whole line ending in LF, in the form
        ' param_KEY=value. COM must arrive with its tags already expanded.
        For Each line As String In {"param_DB=SwissProt", "param_SEARCH=MIS", "param_FORMAT=Mascot generic", "param_CLE=Trypsin", "param_TOL=10",
                                    "param_ITOLU=Da", "param_CHARGE=2+", "param_MODS=Carbamidomethyl (C),Oxidation (M)", "param_COM=par from file from-par.mgf"}
            Assert.Contains(line & vbLf, sent)
        Next
        ' A missing parameter file is refused with error 9005 in the task's action_response.
        Assert.Equal("Error 9005: Cannot find parameter file on disk", EngineRun.Task(82).action_response)
    End Sub
End Class
