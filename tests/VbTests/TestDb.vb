Imports MascotDataAccess

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The test database: MariaDB through ODBC (tools/db.sh makes it) or a fresh SQLite file for engine 5.
''' </summary>
Public Module TestDb
    Public ReadOnly Property OdbcConnect As String
        Get
            Dim s As String = Environment.GetEnvironmentVariable("DAEMON_TEST_ODBC")
            If String.IsNullOrEmpty(s) Then s = "Driver={MariaDB Unicode};UID=daemon;PWD=daemon;Database=mascotdaemon_test;Server=127.0.0.1;Port=3306;"
            Return s
        End Get
    End Property

    Private m_AppData As String

    ''' <summary>
    ''' The preferences the libraries read, in a registry of the test run's own (Mono keeps the
    ''' registry in files under MONO_REGISTRY_PATH): AppDataPath is a fresh folder.
    ''' </summary>
    Public Function AppData() As String
        If m_AppData Is Nothing Then
            m_AppData = Path.Combine(Path.GetTempPath(), "daemon-test-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(m_AppData)
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(m_AppData, "registry"))
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\QuasaNix\MascotDaemon\Preferences")
                key.SetValue("AppDataPath", m_AppData)
            End Using
        End If
        Return m_AppData
    End Function

    ''' <summary>An open connection to an empty MariaDB database with the schema.</summary>
    Public Function EmptyMariaDb() As MascotDBConnection
        AppData()
        Dim conn As New MascotDBConnection(OdbcConnect, MascotDBConnection.eDbEngine.mySQL)
        For Each sTable As String In {"Tasks", "Files", "Results", "Events", "Parameters"}
            Dim cmd As New Odbc.OdbcCommand("delete from Mascot_Daemon_" & sTable, conn.GetMascotDB)
            cmd.ExecuteNonQuery()
        Next
        Return conn
    End Function

    ''' <summary>A connection string for a new engine 5 database file holding schema/sqlite.sql.</summary>
    Public Function NewEngine5Db() As String
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "daemon-test-" & Guid.NewGuid().ToString("N") & ".db")
        Dim sConnect As String = "data source='" & sFile & "'"
        Using conn As New VistaDB.Provider.VistaDBConnection(sConnect)
            conn.Open()
            Dim cmd As New VistaDB.Provider.VistaDBCommand(File.ReadAllText(Path.Combine(RepoRoot(), "schema", "sqlite.sql")))
            cmd.Connection = conn
            cmd.ExecuteNonQuery()
        End Using
        Return sConnect
    End Function

    Public Function RepoRoot() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(d.FullName, "Daemon.slnx"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function
End Module
