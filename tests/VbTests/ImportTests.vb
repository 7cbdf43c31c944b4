Imports System.Globalization
Imports MascotDataAccess
Imports MascotLib
Imports MascotLib.Utilities

''' <summary>
''' On the engine run of EngineRun: data import through the external
''' converter of settings/appdata/daemon_di_utils.xml (the stand-in of stubs/Converter, its path the
''' registry preference named like the filter), per-task filter fields, and merged searches.
''' </summary>
Public Class ImportTests
    Implements IClassFixture(Of EngineRun)

    ''' <summary>
    ''' One engine run is shared by every fact in this class, so all tasks go into the same engine
    ''' and database. Each fact therefore uses its own range of task uids (101–103, 111–115, 121,
    ''' 131, 141–143) so that waits and event lookups never pick up another fact's task.
    ''' </summary>
    Private ReadOnly m_Run As EngineRun

    ''' <summary>Raw data of the converter's text form: an MS1 scan and two MS/MS scans.</summary>
    Private Const RawData As String = "SCAN 1 MS1" & vbLf & "500.25 1000" & vbLf &
        "SCAN 2 MS2 500.25 2" & vbLf & "200.1 100" & vbLf & "300.2 5" & vbLf & "400.3 25" & vbLf &
        "SCAN 3 MS2 612.8 3" & vbLf & "150.05 80" & vbLf & "250.15 40" & vbLf

    ''' <summary>
    ''' xUnit builds a new instance for each fact, so this setup runs again before every test
    ''' against the same run folder.
    ''' </summary>
    Public Sub New(ByVal run As EngineRun)
        m_Run = run
        ' As the start command does: the utilities file and its schema in the app data folder (the
        ' converter's path under the name of each filter comes with settings/registry).
        For Each f As String In {"daemon_di_utils.xml", "daemon_di_utils_1.xsd"}
            ' The overwrite flag is needed because the files are already there from the previous
            ' fact's setup, and a plain copy would throw.
            File.Copy(Path.Combine(RepoRoot(), "settings", "appdata", f), Path.Combine(run.Folder, "appdata", f), True)
        Next
        ' Registers a converter path for the filter name TextConverter-Missing that points to an
        ' executable that does not exist. Task 111 relies on this to be refused with error 9017.
        SecureEngineRun.SetValue(Path.Combine(run.Folder, "registry"), "mascotdaemon/preferences", "TextConverter-Missing", Path.Combine(run.Folder, "no such converter.exe"))
    End Sub

    ''' <summary>
    ''' Shared so that ImportRuleTests can point a job at the same converter and build the exact
    ''' command line it expects in the event log.
    ''' </summary>
    Public Shared Function ConverterExe() As String
        Return EngineRun.BuildOutput("stubs/Converter", "Converter.exe")
    End Function

    ''' <summary>A batch task queued as the GUI writes it, with the fields the GUI sets for import and merging.</summary>
    Private Shared Sub RunTask(ByVal uid As Integer, ByVal label As String, ByVal filter As String, ByVal files As String(),
                               Optional ByVal merge As Boolean = False, Optional ByVal filterFields As String = Nothing,
                               Optional ByVal parameterSet As String = "ms2", Optional ByVal schedule As String = "now",
                               Optional ByVal monitorFolder As String = Nothing)
        ' Every task starts with status "new". Its files are given here, or, for a monitor task,
        ' only the folder to watch.
        EngineRun.AddTask(uid, label, "new", Nothing, schedule:=schedule, parameterSet:=parameterSet, importFilter:=filter,
                          monitorFolder:=monitorFolder, files:=files)
        ' The merge flag is stored as 1 or 0, not as a Boolean.
        EngineRun.SetTaskField(uid, "merge_data_files", If(merge, 1, 0))
        ' Reads the utilities from the repository copy. The constructor copies these same two
        ' files into the run's appdata folder, so the encoded utility matches what the engine
        ' loads.
        Dim utilities As New UtilXmlAccess(Path.Combine(RepoRoot(), "settings", "appdata", "daemon_di_utils.xml"), Path.Combine(RepoRoot(), "settings", "appdata", "daemon_di_utils_1.xsd"))
        ' The GUI puts the filter's whole utility, HTML-encoded, into filter_fields.
        If filterFields Is Nothing AndAlso utilities.UtilityNames.Contains(filter) Then filterFields = Net.WebUtility.HtmlEncode(utilities.GetUtilityOuterXML(filter))
        ' When the caller gives no fields and the filter names no utility in the XML, such as "---
        ' None ---", filter_fields is left unset.
        If filterFields IsNot Nothing Then EngineRun.SetTaskField(uid, "filter_fields", filterFields)
        ' The Run request is set last, so every task field is already written when the request
        ' appears.
        EngineRun.SetRequest(uid, "Run")
    End Sub

    <Fact>
    Public Sub Import_tasks_search_the_peak_list_of_each_kind_of_converter_output()
        ' The same raw text is written once per task so that each task converts a file of its own.
        Dim renamed As String = m_Run.WriteRaw("renamed.txt", RawData)
        ' A peak list left in the task's cache by an earlier run gives way to this run's.
        Dim cache As String = Path.Combine(m_Run.Folder, "appdata", "MGF", "101 renamed")
        ' The cache folder is named "<uid> <label>", matching task 101 and its label "renamed"
        ' given below.
        Directory.CreateDirectory(cache)
        ' The job timer interval must be set before a TestJob is built, because its base
        ' constructor creates the timer.
        Service.modGlobal.timer_tick_delay = 10
        ' This job is used only to compute the cached peak list path for renamed.txt. Its timer is
        ' stopped in TestJob's constructor.
        Dim earlier As New ImportRuleTests.TestJob(101, cache)
        earlier.UseUtilities(Path.Combine(RepoRoot(), "settings", "appdata", "daemon_di_utils.xml"), Path.Combine(RepoRoot(), "settings", "appdata", "daemon_di_utils_1.xsd"), renamed)
        ' Plants a stale one-spectrum peak list at PEPMASS 700. The test later counts two BEGIN
        ' IONS blocks and finds precursor 612.8, which shows this file was replaced, not reused.
        File.WriteAllText(earlier.PeakListPath("mgf"), "BEGIN IONS" & vbLf & "PEPMASS=700" & vbLf & "100 1" & vbLf & "END IONS" & vbLf)
        RunTask(101, "renamed", "TextConverter-MGF", {renamed})
        RunTask(102, "stdout", "TextConverter-stdout", {m_Run.WriteRaw("stdout.txt", RawData)})
        RunTask(103, "dta", "TextConverter-DTA", {m_Run.WriteRaw("dta.txt", RawData)})
        ' Waits for all three tasks together. On failure, the engine log becomes the assertion
        ' message.
        Assert.True(EngineRun.WaitForStatus("completed", 101, 102, 103), m_Run.EngineLog())

        ' Pairs each uid with the filter description its completion event must name.
        For Each t In {(101, "Text converter (MGF file)"), (102, "Text converter (standard output)"), (103, "Text converter (DTA files)")}
            Dim events As List(Of String) = EngineRun.Events(t.Item1)
            Assert.Contains("End processing with " & t.Item2, events)
            ' RawData has one MS1 scan and two MS/MS scans, so each filter must yield exactly 2
            ' queries. The MS1 scan adds none.
            Assert.Contains(events, Function(m) m.StartsWith("Search complete: 2 queries, 1 hits"))
            Dim row As DaemonFileRow = EngineRun.Files(t.Item1).Single()
            Dim peaks As String = File.ReadAllText(row.peak_list)
            Assert.Equal(2, Text.RegularExpressions.Regex.Matches(peaks, "BEGIN IONS").Count)
            ' Scan 3, with header "612.8 3", must become PEPMASS=612.8 followed by CHARGE=3+. CRLF
            ' is folded to LF first, so either line ending passes.
            Assert.Contains("PEPMASS=612.8" & vbLf & "CHARGE=3+", peaks.Replace(vbCrLf, vbLf))
            Dim r As DaemonResultRow = EngineRun.Results(t.Item1).Single()
            ' The single result row must refer back to the same input file as the file row.
            Assert.Equal(row.file_name, r.input_data_file)
            Assert.StartsWith("SIM", r.accession)
        Next
        ' Only the MGF-renaming filter produces an output file beside the data
        ' (renamed.peaks.mgf), which is then moved into the cache.
        Assert.Contains(EngineRun.Events(101), Function(m) m.StartsWith("Moved peak list from ") AndAlso m.Contains("renamed.peaks.mgf"))
        ' The merged DTA files are gone from the peak list cache.
        Assert.Empty(Directory.GetFiles(Path.GetDirectoryName(EngineRun.Files(103).Single().peak_list), "*.DTA"))
    End Sub

    <Fact>
    Public Sub A_missing_converter_is_refused_and_one_that_fails_or_writes_nothing_leaves_its_file_unsearched()
        Dim good As String = m_Run.WriteRaw("good.txt", RawData)
        ' One MS/MS scan whose header has no charge. Task 112 expects the converter to exit with
        ' no error message on this file.
        Dim bad As String = m_Run.WriteRaw("bad.txt", "SCAN 1 MS2 500.1" & vbLf & "200 10" & vbLf)
        ' An MS1-only file gives each filter nothing to convert. Each of tasks 113–115 expects a
        ' no-output or zero-length event for its kind of filter.
        Dim empty As String = m_Run.WriteRaw("ms1only.txt", "SCAN 1 MS1" & vbLf & "500.1 10" & vbLf)
        ' Its filter name points to the missing executable registered in the constructor.
        RunTask(111, "missing", "TextConverter-Missing", {good})
        ' The bad file comes first, so task 112 shows that a failed file does not stop the search
        ' of the next one.
        RunTask(112, "fails", "TextConverter-stdout", {bad, good})
        RunTask(113, "nothing renamed", "TextConverter-MGF", {empty})
        RunTask(114, "nothing printed", "TextConverter-stdout", {empty})
        RunTask(115, "no DTA", "TextConverter-DTA", {empty})

        ' Task 111 never runs, so the test waits for the engine to clear the request instead of
        ' waiting for a status.
        Assert.True(EngineRun.WaitUntil(Function() EngineRun.Task(111).action_request Is Nothing, 60))
        Assert.Equal("Error 9017: Import filter TextConverter-Missing not found", EngineRun.Task(111).action_response)
        ' A refused task keeps its "new" status and does not move to running or completed.
        Assert.Equal("new", EngineRun.Task(111).task_status)

        Assert.True(EngineRun.WaitForStatus("completed", 112, 113, 114, 115), m_Run.EngineLog())
        Assert.Contains("(MDS1165) Text converter (standard output) exited without error message, presume crashed", EngineRun.Events(112))
        ' The expected path ends with forward slashes, matching how the engine reports the MGF it
        ' looked for.
        Assert.Contains(EngineRun.Events(113), Function(m) m.StartsWith("(MDS1190) No peak list found at ") AndAlso m.EndsWith("/ms1only.peaks.mgf"))
        Assert.Contains("(MDS1164) No output from Text converter (MGF file)", EngineRun.Events(113))
        Assert.Contains("(MDS1163) Zero length output from Text converter (standard output)", EngineRun.Events(114))
        Assert.Contains("(MDS1163) Zero length output from Text converter (DTA files)", EngineRun.Events(115))
        ' For each of these tasks, the first file is the one that failed. It must have neither a
        ' peak list nor a search task id.
        For Each uid As Integer In {112, 113, 114, 115}
            Dim unsearched As DaemonFileRow = EngineRun.Files(uid).First()
            Assert.Null(unsearched.peak_list)
            Assert.Null(unsearched.mascot_task_id)
        Next
        ' The task goes on with its next file.
        Assert.Equal({good}, EngineRun.Results(112).Where(Function(r) r.result_url IsNot Nothing).Select(Function(r) r.input_data_file))
    End Sub

    <Fact>
    Public Sub A_task_s_filter_fields_take_the_place_of_the_utility_in_the_XML()
        Dim raw As String = m_Run.WriteRaw("fields.txt", RawData)
        ' A utility passed as task fields. It has a different description, saves standard output
        ' as MGF, and adds a float argument -minint with value 50.
        Dim fields As String = "<ddiu:utility name=""TextConverter-stdout"" xmlns:ddiu=""http://www.quasanix.com/xmlns/schema/daemon_di_utils_1"">" &
            "<ddiu:description>Intense peaks</ddiu:description><ddiu:output_format><ddiu:format>MGF</ddiu:format></ddiu:output_format>" &
            "<ddiu:save_stdout>true</ddiu:save_stdout><ddiu:argument arg=""-in""><ddiu:type>INPATH</ddiu:type></ddiu:argument>" &
            "<ddiu:argument arg=""-minint""><ddiu:type>float</ddiu:type><ddiu:value>50</ddiu:value></ddiu:argument></ddiu:utility>"
        ' The GUI keeps them HTML-encoded.
        RunTask(121, "fields", "TextConverter-stdout", {raw}, filterFields:=Net.WebUtility.HtmlEncode(fields))
        ' The encoded fields are decoded by the engine. The assertions below show they override
        ' the XML utility of the same name.
        Assert.True(EngineRun.WaitForStatus("completed", 121), m_Run.EngineLog())

        Dim events As List(Of String) = EngineRun.Events(121)
        ' INPATH is printed as the quoted full path, and the float is printed bare after its flag.
        ' The result is exactly -in "<raw>" -minint 50, with no arguments from the XML utility.
        Assert.Contains("Command line: " & ConverterExe() & " -in """ & raw & """ -minint 50", events)
        Assert.Contains("End processing with Intense peaks", events)
        Dim peaks As String = File.ReadAllText(EngineRun.Files(121).Single().peak_list)
        ' With a minimum intensity of 50, scan 2 keeps only 200.1 (100) and drops 300.2 (5) and
        ' 400.3 (25). Scan 3 keeps 150.05 (80) and drops 250.15 (40).
        Assert.Contains("200.1 100", peaks)
        Assert.DoesNotContain("300.2 5", peaks)
        Assert.DoesNotContain("250.15 40", peaks)
        Assert.StartsWith("SIM", EngineRun.Results(121).Single().accession)
    End Sub

    <Fact>
    Public Sub A_merging_batch_task_searches_one_peak_list_of_all_its_files()
        Dim files = {m_Run.WriteMgf("m1.mgf", 501.25), m_Run.WriteMgf("m2.mgf", 702.5), m_Run.WriteMgf("m3.mgf", 803.75)}
        ' "--- None ---" runs no converter, so the MGF files are merged as they are.
        RunTask(131, "merge", "--- None ---", files, merge:=True)
        Assert.True(EngineRun.WaitForStatus("completed", 131), m_Run.EngineLog())

        Dim r As DaemonResultRow = EngineRun.Results(131).Single()
        ' The merged peak list goes into the task's cache folder, "<uid> <label>", under the name
        ' merged.mgf.
        Assert.EndsWith("/131 merge/merged.mgf", r.input_data_file)
        Assert.StartsWith("SIM", r.accession)
        Dim events As List(Of String) = EngineRun.Events(131)
        Assert.Contains("Merged 3 data files into " & r.input_data_file, events)
        ' 3 files × 2 spectra give 6 queries in one search.
        Assert.Contains(events, Function(m) m.StartsWith("Search complete: 6 queries"))
        ' The titles must come out in file order and, within each file, in spectrum order.
        Assert.Equal({"m1.mgf 1", "m1.mgf 2", "m2.mgf 1", "m2.mgf 2", "m3.mgf 1", "m3.mgf 2"},
                     File.ReadAllLines(r.input_data_file).Where(Function(l) l.StartsWith("TITLE=")).Select(Function(l) l.Substring(6)))
    End Sub

    <Fact>
    Public Sub Merging_is_refused_for_a_non_MS_MS_search_and_left_out_for_a_single_file_or_a_monitor_task()
        ' Adds a parameter set "pmf", a copy of "ms2" switched to PMF search with tolerance 50,
        ' for task 141 to use.
        Using conn As MascotDBConnection = EngineRun.Db()
            Dim p As DaemonParamsRow = New DaemonParamsTable(conn).GetParameterSetWithLabel("ms2")
            p.parameter_set_label = "pmf"
            p.SEARCH = "PMF"
            p.TOL = 50
            Call New DaemonParamsTable(conn).AddNew(p)
        End Using
        Dim one As String = m_Run.WriteMgf("single.mgf", 555.5)
        ' Two files with merging on, but the search is not MS/MS, so the task is paused with
        ' MDS1147 and nothing is searched.
        RunTask(141, "merge pmf", "--- None ---", {one, m_Run.WriteMgf("pmf2.mgf", 601.5)}, merge:=True, parameterSet:="pmf")
        ' A single file is searched as it is even though merging is on, so the result names
        ' single.mgf itself.
        RunTask(142, "merge one", "--- None ---", {one}, merge:=True)
        Dim watched = {m_Run.WriteMgf("w1.mgf", 610.5, "monitor"), m_Run.WriteMgf("w2.mgf", 620.5, "monitor")}
        ' A monitor task is given no files. It searches what appears in the watched folder, which
        ' already holds w1 and w2.
        RunTask(143, "merge monitor", "--- None ---", Nothing, merge:=True, schedule:="monitor", monitorFolder:=Path.Combine(m_Run.Folder, "monitor"))

        Assert.True(EngineRun.WaitForStatus("paused", 141), m_Run.EngineLog())
        Assert.Contains("(MDS1147) Data files can only be merged for MS/MS search", EngineRun.Events(141))
        Assert.Empty(EngineRun.Results(141))

        Assert.True(EngineRun.WaitForStatus("completed", 142), m_Run.EngineLog())
        Assert.Equal({one}, EngineRun.Results(142).Select(Function(r) r.input_data_file))

        ' A monitor task does not reach "completed" here, so the test waits up to 120 for two
        ' results that have a result URL.
        Assert.True(EngineRun.WaitUntil(Function() EngineRun.Results(143).Where(Function(r) r.result_url IsNot Nothing).Count = 2, 120), m_Run.EngineLog())
        ' The two files were written in name order, so sorting the results by file name lines them
        ' up with watched.
        Assert.Equal(watched, EngineRun.Results(143).Select(Function(r) r.input_data_file).OrderBy(Function(f) f))
        For Each uid As Integer In {142, 143}
            Assert.DoesNotContain(EngineRun.Events(uid), Function(m) m.StartsWith("Merged "))
        Next
        ' The monitor task would go on watching its folder, so a Pause request is set for it
        ' before the fact ends.
        EngineRun.SetRequest(143, "Pause", seen:=True)
    End Sub
End Class

''' <summary>The rules the import and the merge rest on, on a job whose timer is stopped.</summary>
Public Class ImportRuleTests
    ''' <summary>
    ''' Exposes protected state and steps of the engine's job, so the import and merge rules can be
    ''' run directly, one call at a time.
    ''' </summary>
    Friend Class TestJob
        Inherits Service.clsJob
        Public Sub New(ByVal uid As Integer, ByVal cache As String)
            MyBase.New()
            ' Stops the job's own timer so that nothing runs except the calls a test makes.
            StopTimer()
            Me.uID = uid
            task_label = "rules"
            my_peak_list_cache = cache
            ' Gives the job an empty current-file row to work with.
            t_CurrentFile = New DaemonFileRow
        End Sub
        ''' <summary>
        ''' Loads the utilities XML and its schema, and sets the data file that the import and peak
        ''' list paths are derived from.
        ''' </summary>
        Public Sub UseUtilities(ByVal xml As String, ByVal xsd As String, ByVal dataPath As String)
            oUtilXmlAccess = New UtilXmlAccess(xml, xsd)
            my_data_path = dataPath
            my_data_file = Path.GetFileName(dataPath)
        End Sub
        Public ReadOnly Property GenericProcess As Process
            Get
                Return m_GenericProc
            End Get
        End Property
        Public ReadOnly Property Format As String
            Get
                Return sFormat
            End Get
        End Property
        ''' <summary>
        ''' MungFilePath builds the peak list path from the data path and an extension. ImportTests
        ''' puts its stale MGF there, and the command-line test uses it for -o and -log.
        ''' </summary>
        Public Function PeakListPath(ByVal ext As String) As String
            Return MungFilePath(my_data_path, ext)
        End Function
        Public Function Dta2Mgf(ByVal dta As String) As String
            ' LF line endings make the MGF text comparable with the LF-joined strings the tests
            ' expect.
            Using w As New StringWriter()
                w.NewLine = vbLf
                reformatDTA(dta, w)
                Return w.ToString()
            End Using
        End Function
        Public Function Merge() As Boolean
            Return MergeDataFiles()
        End Function
    End Class

    ''' <summary>
    ''' A folder unique to each instance: a GUID in "N" form, appended to "rules ". Facts therefore
    ''' never share files.
    ''' </summary>
    Private ReadOnly m_Folder As String

    Public Sub New()
        m_Folder = Path.Combine(TestDb.AppData(), "rules " & Guid.NewGuid().ToString("N"))
        ' The job's timer interval, which LoadPreferences sets in the engine.
        Service.modGlobal.timer_tick_delay = 10
        Directory.CreateDirectory(m_Folder)
        ' g_Log is global and is opened only once, by whichever instance comes first.
        If g_Log Is Nothing Then
            g_Log = New MascotLog(False)
            g_Log.Open(FileAccess.Write)
        End If
    End Sub

    <Fact>
    Public Sub The_command_line_is_built_from_the_utility_s_arguments_in_their_order()
        Dim xsd As String = Path.Combine(m_Folder, "daemon_di_utils_1.xsd")
        File.Copy(Path.Combine(RepoRoot(), "settings", "appdata", "daemon_di_utils_1.xsd"), xsd)
        Dim xml As String = Path.Combine(m_Folder, "daemon_di_utils.xml")
        ' A utility with one argument of each type and flag, in a fixed order. The expected
        ' command line checks each one in that same order.
        File.WriteAllText(xml,
            "<ddiu:daemon_di_utils xmlns:ddiu=""http://www.quasanix.com/xmlns/schema/daemon_di_utils_1""><ddiu:utility name=""args"">" &
            "<ddiu:description>Every kind</ddiu:description>" &
            "<ddiu:output_format><ddiu:argument>-f</ddiu:argument></ddiu:output_format>" &
            "<ddiu:argument arg=""-f""><ddiu:type>combo</ddiu:type><ddiu:value>p</ddiu:value>" &
            "<ddiu:enum><ddiu:item value=""m"">MGF</ddiu:item><ddiu:item value=""p"">PKL</ddiu:item></ddiu:enum></ddiu:argument>" &
            "<ddiu:argument arg=""-in""><ddiu:type>INPATH</ddiu:type></ddiu:argument>" &
            "<ddiu:argument arg=""--name="" no_space=""true""><ddiu:type>INFILE</ddiu:type></ddiu:argument>" &
            "<ddiu:argument arg=""""><ddiu:type>INDIR</ddiu:type></ddiu:argument>" &
            "<ddiu:argument arg=""-o""><ddiu:type>OUTFILE</ddiu:type></ddiu:argument>" &
            "<ddiu:argument arg=""-d""><ddiu:type>OUTDIR</ddiu:type></ddiu:argument>" &
            "<ddiu:argument arg=""-log""><ddiu:type>LOGPATH</ddiu:type></ddiu:argument>" &
            "<ddiu:argument arg=""-cfg""><ddiu:type>file</ddiu:type><ddiu:value>/etc/a b.cfg</ddiu:value></ddiu:argument>" &
            "<ddiu:argument arg=""-v""><ddiu:type>checkbox</ddiu:type><ddiu:value>true</ddiu:value></ddiu:argument>" &
            "<ddiu:argument arg=""-q""><ddiu:type>checkbox</ddiu:type><ddiu:value>false</ddiu:value></ddiu:argument>" &
            "<ddiu:argument arg=""-n"" no_print=""true""><ddiu:type>integer</ddiu:type><ddiu:value>7</ddiu:value></ddiu:argument>" &
            "<ddiu:argument arg=""-t"" print_if_empty=""true""><ddiu:type>string</ddiu:type><ddiu:value></ddiu:value></ddiu:argument>" &
            "</ddiu:utility></ddiu:daemon_di_utils>")
        ' The data sits in a folder whose name contains a space, which tests the quoting of paths.
        Dim data As String = Path.Combine(m_Folder, "raw data", "x.raw")
        Dim job As New TestJob(901, m_Folder)
        job.UseUtilities(xml, xsd, data)
        job.import_filter = "args"
        job.import_filter_path = ImportTests.ConverterExe()

        ' The argument -1 is passed as it stands. The call returns after starting the converter,
        ' so the test waits for the process to exit before checking.
        Assert.True(job.ImportGeneric(-1))
        job.GenericProcess.WaitForExit()

        ' The format comes from the chosen item of the combo the output format names.
        Assert.Equal("pkl", job.import_filter_output_extension)
        ' The output format names argument -f. Its combo value p picks the PKL item, which gives
        ' extension "pkl" and this FORMAT line.
        Assert.Equal("FORMAT=Micromass (.PKL)", job.Format)
        ' Traced in order: combo prints its value (-f p); INPATH prints the quoted full path;
        ' no_space INFILE joins flag and quoted name (--name="x.raw"); INDIR with an empty arg
        ' prints only the quoted folder; OUTFILE prints a bare name; OUTDIR prints the cache
        ' folder; LOGPATH prints the full .log path; file prints its quoted value. Checkbox true
        ' prints just -v, false prints nothing, no_print prints only 7, and print_if_empty prints
        ' -t with no value.
        Dim expected As String = "Command line: " & ImportTests.ConverterExe() & " -f p -in """ & data & """ --name=""x.raw"" """ & Path.GetDirectoryName(data) & """" &
            " -o """ & Path.GetFileName(job.PeakListPath("pkl")) & """ -d """ & m_Folder & """ -log """ & job.PeakListPath("log") & """" &
            " -cfg ""/etc/a b.cfg"" -v 7 -t"
        ' The event is read from the event log file, filtered by uid 901.
        Assert.Contains(expected, EngineRun.EventsInFile(Path.Combine(TestDb.AppData(), "Mascot_Daemon_Event_Log.csv"), 901).Select(Function(e) e.Message))
    End Sub

    <Fact>
    Public Sub A_DTA_file_becomes_one_MGF_block_per_spectrum_with_its_precursor_mz()
        Dim dta As String = Path.Combine(m_Folder, "two.dta")
        ' Two spectra are separated by a blank line, and one peak line uses a tab.
        File.WriteAllText(dta, "1001.5 2" & vbLf & "200.1 10" & vbLf & "300.25" & vbTab & "20" & vbLf & vbLf & "801.4 1" & vbLf & "150.5 3" & vbLf)
        Dim name As String = Path.GetFileName(dta)
        ' A header gives MH+ and charge. For "1001.5 2", the value is (1001.5 + 1.007276) / 2 =
        ' 501.253638. For "801.4 1", it stays 801.4. The second block's title gets " (2)", and the
        ' tab becomes a space.
        Assert.Equal(String.Join(vbLf, {
            "BEGIN IONS", "TITLE=" & name, "PEPMASS=501.253638", "CHARGE=2+", "200.1 10", "300.25 20", "END IONS",
            "BEGIN IONS", "TITLE=" & name & " (2)", "PEPMASS=801.4", "CHARGE=1+", "150.5 3", "END IONS", ""}),
            New TestJob(904, m_Folder).Dta2Mgf(dta))
    End Sub

    <Fact>
    Public Sub A_DTA_header_without_a_charge_or_with_charge_0_is_read_as_singly_charged()
        Dim dta As String = Path.Combine(m_Folder, "z.DTA")
        ' The first header has no charge, and the second has charge 0.
        File.WriteAllText(dta, "1001.5" & vbLf & "200.1 10" & vbLf & vbLf & "801.4 0" & vbLf & "150.5 3" & vbLf)
        Dim mgf As String = New TestJob(902, m_Folder).Dta2Mgf(dta)
        ' In both cases CHARGE=1+ is used and PEPMASS equals the MH+ value unchanged.
        Assert.Equal({"PEPMASS=1001.5", "CHARGE=1+", "PEPMASS=801.4", "CHARGE=1+"},
                     mgf.Split({vbLf}, StringSplitOptions.None).Where(Function(l) l.StartsWith("PEPMASS=") OrElse l.StartsWith("CHARGE=")))
    End Sub

    <Fact>
    Public Sub A_merge_takes_the_files_in_the_order_they_were_added_each_by_its_peak_list_if_cached()
        Using conn As MascotDBConnection = EmptyMariaDb()
            ' Points the service's own connection globals at the same database the rows below are
            ' written to.
            Service.modGlobal.strADOConnect = OdbcConnect
            Service.modGlobal.iOdbcDbEngine = MascotDBConnection.eDbEngine.mySQL
            Dim zeta As String = Path.Combine(m_Folder, "zeta.mgf")
            File.WriteAllText(zeta, "BEGIN IONS" & vbLf & "TITLE=zeta" & vbLf & "PEPMASS=700" & vbLf & "100 1" & vbLf & "END IONS")
            Dim alpha As String = Path.Combine(m_Folder, "alpha.DTA")
            File.WriteAllText(alpha, "1001.5 2" & vbLf & "200.1 10" & vbLf)
            Dim raw As String = Path.Combine(m_Folder, "mid.raw")
            File.WriteAllText(raw, "not a peak list")
            Dim cached As String = Path.Combine(m_Folder, "mid.mgf")
            File.WriteAllText(cached, "BEGIN IONS" & vbLf & "TITLE=mid" & vbLf & "PEPMASS=600" & vbLf & "100 1" & vbLf & "END IONS" & vbLf)
            Dim files As New DaemonFileTable(conn, 903)
            ' Four rows in this order: an MGF without a peak list, a file that does not exist, a
            ' DTA file, and a raw file whose peak list is cached.
            For Each f In {(zeta, CType(Nothing, String)), (Path.Combine(m_Folder, "gone.mgf"), Nothing), (alpha, Nothing), (raw, cached)}
                Dim row As New DaemonFileRow
                row.task_UID = 903
                row.file_name = f.Item1
                row.peak_list = f.Item2
                files.AddNew(row)
            Next

            ' The missing gone.mgf does not make the merge fail.
            Assert.True(New TestJob(903, m_Folder).Merge())

            Dim merged As String = Path.Combine(m_Folder, "merged.mgf")
            ' Titles follow the order of the rows: zeta's own MGF, the DTA converted with its file
            ' name as title, and the raw file's cached peak list (mid). The raw text itself is not
            ' used.
            Assert.Equal({"zeta", "alpha.DTA", "mid"},
                         File.ReadAllLines(merged).Where(Function(l) l.StartsWith("TITLE=")).Select(Function(l) l.Substring(6)))
            files.Reload()
            ' The merge adds a new file row with the highest file number. It points at merged.mgf
            ' and has not been searched yet.
            Dim added As DaemonFileRow = files.Cast(Of DaemonFileRow)().OrderBy(Function(r) r.file_number).Last()
            Assert.Equal(merged, added.peak_list)
            Assert.Null(added.mascot_task_id)
        End Using
    End Sub
End Class
