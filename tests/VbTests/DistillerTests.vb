Imports System.Globalization
Imports System.Text.RegularExpressions
Imports MascotDataAccess
Imports MascotLib
Imports MascotLib.Utilities

''' <summary>
''' The engine run of EngineRun with the Distiller try harness (tests/DistillerTry) as its
''' program: the engine's own initialisation runs the licence check, which refuses the host; the
''' harness then takes the host stand-in as licensed in the engine's process, as TestForDistiller
''' would after a licensed probe.
''' </summary>
Public Class DistillerRun
    Inherits EngineRun

    Public Sub New()
        MyBase.New("tests/DistillerTry", "DistillerTry.exe")
        ' The harness logs a message with no task that begins "Try harness: " once it has taken
        ' the host; every test of DistillerTests needs the host taken as licensed, so the fixture
        ' waits here up to 30 seconds.
        Assert.True(WaitUntil(Function() Events(0).Any(Function(m) m.StartsWith("Try harness: ")), 30), "harness did not take the host: " & EngineLog())
    End Sub

    ''' <summary>A Distiller task as the GUI writes it: queued, then its Run request.</summary>
    Public Shared Sub RunDistillerTask(ByVal uid As Integer, ByVal label As String, ByVal raw As String,
                                       Optional ByVal parameterSet As String = "ms2", Optional ByVal filterOptions As String = Nothing)
        ' No request is passed here, so the engine cannot pick the task up before filter_options
        ' is written.
        AddTask(uid, label, "new", Nothing, parameterSet:=parameterSet, importFilter:="Mascot Distiller", files:={raw})
        ' A missing filter option is written as an empty string, not a null.
        SetTaskField(uid, "filter_options", If(filterOptions, ""))
        ' The Run request comes last, once the task row is complete.
        SetRequest(uid, "Run")
    End Sub

    ''' <summary>The value of a key in a section of a project file of the host stand-in.</summary>
    Public Shared Function ProjectValue(ByVal project As String, ByVal section As String, ByVal key As String) As String
        ' Tracks whether the lines read so far belong to the requested section; each header line
        ' resets it.
        Dim inSection As Boolean = False
        For Each line As String In File.ReadAllLines(project)
            If line.StartsWith("[") Then
                ' Only an exact header matches, e.g. "[SearchStatus]" for section SearchStatus.
                inSection = (line = "[" & section & "]")
            ElseIf inSection AndAlso line.StartsWith(key & "=") Then
                ' Returns the text after "key=", so key Range matches "Range=2-3" and gives "2-3",
                ' but does not match a longer key that merely starts with Range; the first match
                ' in the section wins.
                Return line.Substring(key.Length + 1)
            End If
        Next
        ' Nothing when the section or key is absent, which the tests use to check that a key was
        ' never written.
        Return Nothing
    End Function
End Class

''' <summary>
''' Raw-data import through the Distiller host, behind its licence check: the engine's clsDistillerJob
''' with the host stand-in, run by the engine process on raw files made for each test.
''' </summary>
Public Class DistillerTests
    Implements IClassFixture(Of DistillerRun)

    ''' <summary>
    ''' The one DistillerRun that the class fixture shares across every test of this class, so each
    ''' test uses its own task id (41 to 44) and its own file names.
    ''' </summary>
    Private ReadOnly m_Run As DistillerRun

    Public Sub New(ByVal run As DistillerRun)
        m_Run = run
    End Sub

    ''' <summary>
    ''' Raw data with two samples, Control and Treated; the titles checked below show each giving a
    ''' peak list titled "&lt;sample&gt;, scan 2".
    ''' </summary>
    Private Const TwoSamples As String =
        "# two samples" & vbLf &
        "SAMPLE Control" & vbLf &
        "SCAN 1 10.0 1" & vbLf & "500.20 1000" & vbLf & "650.5 200" & vbLf &
        "SCAN 2 12.5 2 500.21 2" & vbLf & "200.10 50" & vbLf & "200.12 150" & vbLf & "350.7 80" & vbLf &
        "SAMPLE Treated" & vbLf &
        "SCAN 1 11 1" & vbLf & "650.50 4000" & vbLf &
        "SCAN 2 13 2 650.5 3" & vbLf & "300.0 10" & vbLf & "400.0 20" & vbLf

    <Fact>
    Public Sub A_raw_file_of_two_samples_gives_two_searches_their_result_rows_and_the_status_in_each_project()
        ' WriteRaw puts the file in the run's data folder and returns its full path.
        Dim raw As String = m_Run.WriteRaw("two.txt", TwoSamples)
        DistillerRun.RunDistillerTask(41, "raw two", raw)
        Assert.True(DistillerRun.WaitUntil(Function() DistillerRun.Task(41).task_status = "completed", 120), m_Run.EngineLog())

        Dim files As List(Of DaemonFileRow) = DistillerRun.Files(41)
        ' One file row per sample, numbered 1 and 2, both naming the same raw file.
        Assert.Equal({1, 2}, files.Select(Function(f) f.sample_number.Value))
        ' Keyed by result_number, so each file row finds its result through its own result_number.
        Dim results As Dictionary(Of Integer, DaemonResultRow) = DistillerRun.Results(41).ToDictionary(Function(r) r.result_number.Value)
        Assert.Equal(2, results.Count)

        For Each f As DaemonFileRow In files
            Assert.Equal(raw, f.file_name)
            ' Each sample row ends with next_action equal to dtYearZero.
            Assert.Equal(Service.modGlobal.dtYearZero, f.next_action.Value)
            Assert.Contains("TITLE=" & If(f.sample_number.Value = 1, "Control", "Treated") & ", scan 2", File.ReadAllText(f.peak_list))
            ' The project file sits beside the peak list with its extension changed, e.g. X.mgf
            ' gives X.rov.
            Dim project As String = Path.ChangeExtension(f.peak_list, "rov")
            ' The project records the same search task id as the file row, and the status message
            ' of the search.
            Assert.Equal(f.mascot_task_id, DistillerRun.ProjectValue(project, "SearchStatus", "TaskId"))
            Assert.Equal("Search complete", DistillerRun.ProjectValue(project, "SearchStatus", "StatusMsg"))
            ' Without QUANTITATION in the parameter set, no Range is written to the Quantitation
            ' section.
            Assert.Null(DistillerRun.ProjectValue(project, "Quantitation", "Range"))

            Dim r As DaemonResultRow = results(f.result_number.Value)
            Assert.Equal(raw, r.input_data_file)
            Assert.StartsWith("SIM", r.accession)
            ' The result URL ends with the results file named in the project.
            Assert.EndsWith("master_results.pl?file=" & DistillerRun.ProjectValue(project, "SearchStatus", "ResultsFile"), r.result_url)
        Next
        Dim log As List(Of String) = DistillerRun.Events(41)
        Assert.Contains("2 samples in the data file, each searched on its own", log)
        Assert.DoesNotContain(log, Function(m) m.StartsWith("Begin quantitation"))
    End Sub

    <Fact>
    Public Sub With_QUANTITATION_the_sample_is_quantitated_after_its_search_over_the_range_in_filter_options()
        ' Copies the "ms2" set under a new label with QUANTITATION set, leaving "ms2" unchanged
        ' for the other tests.
        Using conn As MascotDBConnection = DistillerRun.Db()
            Dim p As DaemonParamsRow = New DaemonParamsTable(conn).GetParameterSetWithLabel("ms2")
            p.parameter_set_label = "ms2 quant"
            p.QUANTITATION = "Label-free"
            Call New DaemonParamsTable(conn).AddNew(p)
        End Using
        Dim raw As String = m_Run.WriteRaw("three.txt",
            "SAMPLE Q" & vbLf & "SCAN 1 5 1" & vbLf & "400.5 100" & vbLf & "500.25 300" & vbLf & "600 50" & vbLf &
            "SCAN 2 6 2 400.5 2" & vbLf & "150 5" & vbLf &
            "SCAN 3 7 2 500.25 2" & vbLf & "160 5" & vbLf &
            "SCAN 4 8 2 600 2" & vbLf & "170 5" & vbLf)
        ' filter_options has eleven empty comma-separated fields before "2-3", so the range is its
        ' twelfth field, which the project's Range key must hold.
        DistillerRun.RunDistillerTask(42, "quant", raw, parameterSet:="ms2 quant", filterOptions:=",,,,,,,,,,,2-3")
        Assert.True(DistillerRun.WaitUntil(Function() DistillerRun.Task(42).task_status = "completed", 120), m_Run.EngineLog())

        Dim f As DaemonFileRow = DistillerRun.Files(42).Single()
        Dim project As String = Path.ChangeExtension(f.peak_list, "rov")
        Assert.Equal("2-3", DistillerRun.ProjectValue(project, "Quantitation", "Range"))
        ' The query keys are checked as written: none for Query1, and Query2 naming scan 3 of
        ' sample Q.
        Assert.Null(DistillerRun.ProjectValue(project, "Quantitation", "Query1"))
        Assert.Equal("Q, scan 3|500.25|300", DistillerRun.ProjectValue(project, "Quantitation", "Query2"))
        ' Quantitation uses the same results file as the search.
        Assert.Equal(DistillerRun.ProjectValue(project, "SearchStatus", "ResultsFile"), DistillerRun.ProjectValue(project, "Quantitation", "ResultsFile"))

        Dim log As List(Of String) = DistillerRun.Events(42)
        ' FindIndex and IndexOf give -1 for a missing message. The chain below needs each index
        ' above the one before it, starting from 0, so it fails if any message is missing or out
        ' of order: search, begin, end, then task completed.
        Dim iSearched As Integer = log.FindIndex(Function(m) m.StartsWith("Search complete:"))
        Dim iBegin As Integer = log.IndexOf("Begin quantitation (Label-free) of " & project)
        Dim iEnd As Integer = log.IndexOf("Quantitation complete")
        Assert.True(0 <= iSearched AndAlso iSearched < iBegin AndAlso iBegin < iEnd AndAlso iEnd < log.IndexOf("Task completed"), String.Join(vbLf, log))
        Assert.Contains("Quantitation: Abundance Quantitation 100%", log)
    End Sub

    <Fact>
    Public Sub A_raw_file_the_host_cannot_read_is_set_aside_with_nothing_searched()
        Dim raw As String = m_Run.WriteRaw("bad.txt", "SAMPLE A" & vbLf & "SCAN 1 1 1" & vbLf & "500.2 x" & vbLf)
        DistillerRun.RunDistillerTask(43, "bad raw", raw)
        Assert.True(DistillerRun.WaitUntil(Function() DistillerRun.Task(43).task_status = "completed", 60), m_Run.EngineLog())

        Dim f As DaemonFileRow = DistillerRun.Files(43).Single()
        ' The file row keeps sample number 0, with no search and no peak list.
        Assert.Equal(0, f.sample_number.Value)
        Assert.Null(f.mascot_task_id)
        Assert.Null(f.peak_list)
        Dim log As List(Of String) = DistillerRun.Events(43)
        Assert.Contains(log, Function(m) m.StartsWith("Mascot Distiller cannot read the data file: ") AndAlso m.Contains("bad.txt line 3: "))
        Assert.Contains("(MDS1144) No data from Mascot Distiller (check parameters)", log)
    End Sub

    <Fact>
    Public Sub A_pause_asked_for_while_the_peak_list_is_made_stops_the_host_and_pauses_the_task()
        ' A sample large enough for the host program to take some seconds over it.
        Dim raw As String = Path.Combine(m_Run.Folder, "data", "large.txt")
        ' Writes a sample with five million peak lines so the host takes long enough over it for
        ' the pause below to arrive mid-import.
        Using w As New StreamWriter(raw)
            w.Write("SAMPLE Large" & vbLf & "SCAN 1 1 1" & vbLf & "500 10" & vbLf & "SCAN 2 2 2 500.25 2" & vbLf)
            ' i runs from 0 to 4,999,999. CLng is needed because i * 7919 reaches about 3.96e10,
            ' past the Integer range. The value (i * 7919 mod 100000) / 100 stays below 1000, e.g.
            ' i = 1 gives 79.19 with intensity 2.
            For i As Integer = 0 To 4999999
                ' InvariantCulture keeps a dot as the decimal point whatever the machine's locale.
                w.Write(((CLng(i) * 7919) Mod 100000 / 100).ToString(CultureInfo.InvariantCulture) & " " & (i Mod 9 + 1) & vbLf)
            Next
        End Using
        DistillerRun.RunDistillerTask(44, "paused raw", raw)
        ' Waits until the host has started on sample 1, so the pause comes during the import.
        Assert.True(DistillerRun.WaitUntil(Function() DistillerRun.Events(44).Contains("Begin Mascot Distiller processing of sample 1"), 90), m_Run.EngineLog())
        ' seen clears the answer to Run, so any answer read afterwards belongs to the Pause.
        DistillerRun.SetRequest(44, "Pause", seen:=True)
        Assert.True(DistillerRun.WaitUntil(Function() DistillerRun.Task(44).task_status = "paused", 60), m_Run.EngineLog())

        Dim log As List(Of String) = DistillerRun.Events(44)
        ' After the begin message the log holds exactly these three messages, in this order and
        ' nothing else.
        Assert.Equal({"Pause pending", "Import abandoned", "Task paused"}, log.Skip(log.IndexOf("Begin Mascot Distiller processing of sample 1") + 1))
        Dim f As DaemonFileRow = DistillerRun.Files(44).Single()
        Assert.Null(f.peak_list)
        Assert.Null(f.mascot_task_id)
        ' The task's MGF folder is named from its id and label ("44 paused raw") and must hold no
        ' peak list after the abandoned import.
        Assert.Empty(Directory.GetFiles(Path.Combine(m_Run.Folder, "appdata", "MGF", "44 paused raw"), "*.mgf"))
    End Sub
End Class

''' <summary>The engine's own licence check of the Distiller host, run in this process.</summary>
Public Class DistillerLicenceTests
    <Fact>
    Public Sub The_licence_check_runs_and_reports_the_host_unavailable()
        AppData()
        ' The log may already be open from another test in this process; it is opened only when
        ' absent, so TestForDistiller has somewhere to write.
        If g_Log Is Nothing Then
            g_Log = New MascotLog(False)
            g_Log.Open(FileAccess.Write)
        End If
        Dim logFile As String = Path.Combine(AppData(), "Mascot_Daemon_Event_Log.csv")
        ' Only what this check writes counts, not a line an earlier run left.
        Dim before As Long = New FileInfo(logFile).Length
        ' On this host the check returns False and logs why.
        Assert.False(Service.modGlobal.TestForDistiller())
        ' ReadWrite sharing is needed because g_Log still holds the file open for writing; the
        ' file is UTF-16, hence Encoding.Unicode.
        Using r As New StreamReader(New FileStream(logFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), Text.Encoding.Unicode)
            r.BaseStream.Seek(before, SeekOrigin.Begin)
            Assert.Contains("Unable to locate a valid product licence for using Mascot Distiller as data import filter", r.ReadToEnd())
        End Using
    End Sub
End Class
