Imports MascotDataAccess
Imports MascotLib

''' <summary>
''' What the two libraries do for the engine, through their own classes on a real MariaDB database
''' (engine 2 through ODBC) and on engine 5 (the VistaDB stand-in).
''' </summary>
Public Class DataTests

    ''' <summary>
    ''' Builds an unsaved task row for this machine with the fields the round trip reads back. The
    ''' start time has whole seconds, so it compares equal after storage, and pre_task_wait is True,
    ''' so a boolean column is checked with a value other than its default.
    ''' </summary>
    Private Shared Function NewTask(ByVal label As String, ByVal request As String) As DaemonTaskRow
        Dim t As New DaemonTaskRow
        t.task_label = label
        t.task_status = "new"
        t.schedule_type = "now"
        t.computer_name = Environment.MachineName
        t.action_request = request
        t.pre_task_wait = True
        t.start_time = New Date(2026, 12, 15, 8, 30, 0)
        Return t
    End Function

    ''' <summary>
    ''' Shared by the MariaDB and engine 5 tests, so both engines must give the same answers. It
    ''' expects an empty task table, because Reload below must count exactly the two rows added
    ''' here.
    ''' </summary>
    Private Shared Sub TaskRoundTrip(ByVal conn As MascotDBConnection)
        Dim tasks As New DaemonTaskTable(conn)
        ' AddNew returns the key it assigned; the two calls must get consecutive keys, e.g. 1 and
        ' then 2 on an empty table.
        Dim first As Integer = tasks.AddNew(NewTask("first", Nothing))
        ' The label holds an apostrophe and a backslash, so it reads back unchanged only if both
        ' quoting and backslash escaping in the SQL are right.
        Dim second As Integer = tasks.AddNew(NewTask("O'Brien's \data", "Run"))
        Assert.Equal(first + 1, second)

        Assert.Equal(2, tasks.Reload())
        Dim t As DaemonTaskRow = tasks.GetTask(second)
        Assert.Equal("O'Brien's \data", t.task_label)
        Assert.Equal(New Date(2026, 12, 15, 8, 30, 0), t.start_time.Value)
        Assert.True(t.pre_task_wait)
        ' A key with no row gives Nothing rather than an exception.
        Assert.Null(tasks.GetTask(second + 100))

        ' The fourth argument lands in action_response, as the next assertions check.
        tasks.SetTaskStatus(second, "running", Nothing, "ok")
        Assert.Equal("running", tasks.GetTask(second).task_status)
        Assert.Equal("ok", tasks.GetTask(second).action_response)

        ' Only the task with an action request for this computer is queued.
        Dim queue As New DaemonTaskTable(conn)
        ' The request goes in through tasks while queue is a separate table object, so
        ' GetRequestQueueTasks has to read the database rather than rows held in memory.
        tasks.SetTaskActionRequest(first, "Pause")
        Assert.Equal(1, queue.GetRequestQueueTasks())
        Assert.Equal(first, queue(0).task_UID)
        ' A task with a request pending refuses another.
        Assert.Throws(Of MascotTaskException)(Sub() tasks.SetTaskActionRequest(first, "Cancel"))
    End Sub

    <Fact>
    Public Sub Tasks_are_added_read_and_updated_on_MariaDB()
        ' EmptyMariaDb hands back an open connection to the emptied test database; Using closes it
        ' even when an assertion fails.
        Using conn As MascotDBConnection = EmptyMariaDb()
            TaskRoundTrip(conn)
        End Using
    End Sub

    <Fact>
    Public Sub Tasks_are_added_read_and_updated_on_engine_5()
        Dim sConnect As String = NewEngine5Db()
        Using conn As New MascotDBConnection(sConnect, MascotDBConnection.eDbEngine.VistaDB)
            TaskRoundTrip(conn)
            ' Checked after the round trip, so the version still reads as current after the task
            ' writes.
            Assert.Equal(MascotDBConnection.CurrentDBVersion, conn.GetDBVersion())
            ' The version read leaves the database free for another connection's write.
            Using other As New MascotDBConnection(sConnect, MascotDBConnection.eDbEngine.VistaDB)
                ' Done while conn is still open, so it fails if the version read left the database
                ' locked.
                other.SetDBVersion(MascotDBConnection.CurrentDBVersion)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Files_are_numbered_updated_and_read_by_task()
        Using conn As MascotDBConnection = EmptyMariaDb()
            ' The table is built for task 7, so the row added for task 8 is stored but left out of
            ' Reload, which therefore counts 2.
            Dim files As New DaemonFileTable(conn, 7)
            Dim f1 As New DaemonFileRow With {.task_UID = 7, .file_name = "/data/a.mgf", .next_action = New Date(2026, 1, 2, 3, 4, 5)}
            Dim n1 As Integer = files.AddNew(f1)
            Dim n2 As Integer = files.AddNew(New DaemonFileRow With {.task_UID = 7, .file_name = "/data/b.mgf"})
            files.AddNew(New DaemonFileRow With {.task_UID = 8, .file_name = "/data/other.mgf"})
            Assert.Equal(n1 + 1, n2)

            f1.mascot_task_id = "1234"
            f1.file_size = 99
            ' Changes made to f1 after AddNew reach the database only through Update; the reload
            ' below reads them back from a fresh query.
            files.Update(f1)

            Assert.Equal(2, files.Reload())
            Dim back As DaemonFileRow = files.GetFileNumber(n1)
            Assert.Equal("1234", back.mascot_task_id)
            Assert.Equal(99, back.file_size)
            Assert.Equal(New Date(2026, 1, 2, 3, 4, 5), back.next_action.Value)
            Assert.Equal(n2, files.GetFileNameWithTask("/data/b.mgf", 7).file_number)
        End Using
    End Sub

    <Fact>
    Public Sub Results_are_added_and_loaded_for_their_task()
        Using conn As MascotDBConnection = EmptyMariaDb()
            Dim results As New DaemonResultTable(conn)
            results.AddNew(New DaemonResultRow With {.task_UID = 3, .accession = "P1", .hit_score = 80, .auto_print = False})
            results.AddNew(New DaemonResultRow With {.task_UID = 4, .accession = "P2"})
            ' Rows of task 4 are skipped, so one row is loaded from the two added.
            Assert.Equal(1, results.LoadResultsForTask(3))
            Assert.Equal("P1", results(0).accession)
            Assert.Equal(80, results(0).hit_score)
            Assert.False(results(0).auto_print)
        End Using
    End Sub

    <Fact>
    Public Sub Events_logged_with_Log2Table_reach_the_event_table()
        ' Tests of the engine's classes may leave the engine's log of this process open on the same
        ' CSV file; it is reopened by whoever needs it next.
        If Utilities.g_Log IsNot Nothing Then
            ' Closing and clearing the shared log frees the CSV file for the MascotLog made below.
            Utilities.g_Log.Close()
            Utilities.g_Log = Nothing
        End If
        Using conn As MascotDBConnection = EmptyMariaDb()
            ' With a connection string and engine, this log writes each event both to the CSV file
            ' and to the event table; the two halves of this test check each.
            Dim log As New MascotLog(True, OdbcConnect, MascotDBConnection.eDbEngine.mySQL)
            log.Open(FileAccess.Write)
            ' The line feed inside the message comes out as a space in both places: "line one" &
            ' vbLf & "line two" becomes "line one line two".
            log.AddEvent(MascotLog.eEventLevel.eWarning, 12, "label", "file.mgf", "line one" & vbLf & "line two", False)
            ' Task 0 and a single-space label and file name are stored as nulls in the event
            ' table, as the assertions on err check.
            log.AddEvent(MascotLog.eEventLevel.eError, 0, " ", " ", "no task", False)
            log.Close()
            Dim csv As String = File.ReadAllText(Path.Combine(AppData(), "Mascot_Daemon_Event_Log.csv"))
            Assert.Contains("Warning,", csv)
            Assert.Contains(",12,label,file.mgf,line one line two", csv)

            Dim events As New DaemonEventTable(conn)
            Assert.Equal(2, events.Reload())
            Dim warning As DaemonEventRow = events.First(Function(e) e.event_type = "Warning")
            Assert.Equal("line one line two", warning.message)
            Assert.Equal(12, warning.task_number)
            Dim err As DaemonEventRow = events.First(Function(e) e.event_type = "Error")
            Assert.Null(err.task_number)
            Assert.Null(err.task_label)
        End Using
    End Sub

    <Fact>
    Public Sub A_parameter_set_is_found_by_its_label()
        Using conn As MascotDBConnection = EmptyMariaDb()
            Dim sets As New DaemonParamsTable(conn)
            sets.AddNew(New DaemonParamsRow With {.parameter_set_label = "it's mine", .DB = "SwissProt", .TOL = 1.5F, .TOLU = "Da", .SEARCH = "MIS"})
            Dim p As DaemonParamsRow = sets.GetParameterSetWithLabel("it's mine")
            Assert.Equal("SwissProt", p.DB)
            Assert.Equal(1.5F, p.TOL)
            ' A label with no row gives Nothing.
            Assert.Null(sets.GetParameterSetWithLabel("missing"))
        End Using
    End Sub

    <Fact>
    Public Sub The_schema_reports_the_current_version()
        Using conn As MascotDBConnection = EmptyMariaDb()
            Assert.Equal(MascotDBConnection.CurrentDBVersion, conn.GetDBVersion())
            ' On MariaDB the connection reports that backslashes must be escaped in SQL text, the
            ' case the backslash in TaskRoundTrip's label exercises.
            Assert.True(conn.EscapeBackSlashes)
        End Using
    End Sub
End Class
