Option Explicit On

Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports MascotLib.Utilities

''' <summary>
''' Holds the daemon service's process-wide settings, constants and native declarations, plus the
''' startup routines that fill them. LoadPreferences reads the global "Preferences" registry area
''' into the public fields. It then builds strADOConnect from the ODBC parameters and moves g_Log to
''' database logging when the event table loads. TestForDistiller checks that the Distiller COM
''' library can be created, registers a licence response from CIMClientResponse, and sets the
''' Distiller path and capability flags from the executable's /version and /features output. The
''' TryTo helpers turn table-update exceptions into log entries and return values, and
''' GetMascotExecutablePath finds a local server install and asks it about one task. LoadPreferences
''' must run before any code reads strADOConnect, default_mascot_url or the delay fields.
''' </summary>
Module modGlobal

    '   Application specific stuff
    Public Const ThisApp As String = "Mascot Daemon Engine"
    Public DirSepChar As String = System.IO.Path.DirectorySeparatorChar.ToString
    Public myAppDataPath As String
    Public myComputerName As String
    Public myUserName As String
    ''' <summary>
    ''' Typed as Object so it can hold an array; IsCmdArgSet indexes it with UBound, and anything
    ''' that is not an array makes that lookup fail and report False.
    ''' </summary>
    Public CmdArgs As Object
    ''' <summary>
    ''' Defaults to an "MGF" folder under the default myAppDataPath; the PeakListRoot registry key
    ''' replaces it.
    ''' </summary>
    Public peak_list_root As String
    Public insight_integration As Integer
    Public default_mascot_url As String ' from registry
    Public use_batch_mode As Integer ' 1 => use '--batch' when calling MS/MS ion search
    Public command_line_mode As Integer ' 1 => log ms/ms ion search command line parameters
    ''' <summary>
    ''' Defaults to the system ANSI code page when no PeakListEncoding key exists.
    ''' </summary>
    Public peak_list_encoding As Integer ' Codepage to use when writing peak list
    ''' <summary>
    ''' Set only from the DistillerThreads key and capped at Environment.ProcessorCount; it stays 0
    ''' when the key is absent.
    ''' </summary>
    Public max_distiller_threads As Integer

    ' Global object variable, private to daemon, not referenced by follower
    Public strADOConnect As String
    ''' <summary>
    ''' Chooses how strADOConnect is built: the VistaDB engine value gives a data-source string, and
    ''' any other value gives the concatenated ODBC fragments.
    ''' </summary>
    Public iOdbcDbEngine As Integer

    ' Global variables referenced by modTimer
    Public timer_tick_delay As Short
    ''' <summary>
    ''' The delays are Short, so a registry value outside -32768..32767 makes CShort throw, and
    ''' LoadPreferences then returns False.
    ''' </summary>
    Public no_data_delay As Short
    Public locked_out_delay As Short
    Public monitor_action_delay As Short
    Public follower_action_delay As Short

    ' Year Zero
    Public Const dtYearZero As Date = #1/1/2001 1:01:01 AM#

    ' Flags to denote we are in the process of shutting down
    Public ShuttingDown As Boolean

    ''' <summary>
    ''' Left as Nothing in this module; it must be created before anything is added to it.
    ''' </summary>
    Public colJobs As Collection
    Public TaskIndex As Short = 0

    '   Program constants
    Public Const TaskLabelNone As String = "--- None ---"
    ''' <summary>
    ''' Also used as the folder name in the fallback Distiller install path built by
    ''' TestForDistiller.
    ''' </summary>
    Public Const TaskLabelDistiller As String = "Mascot Distiller"

    '   Global variables for Distiller
    Public DistillerAvailable As Boolean
    Public sDistillerVersion As String
    Public myDistillerPath As String
    ''' <summary>
    ''' The four capability flags are reset to False only when the Distiller executable file is
    ''' found, and are then raised from its version and feature output.
    ''' </summary>
    Public DistillerQuantOK As Boolean
    Public DistillerSearchOK As Boolean
    Public DistillerMascotSecurityOK As Boolean
    Public MultiSiteMods As Boolean
    Public DistillerWebAuthOK As Boolean

    Public Const mdroPeakListFormatMGF As Short = 0
    Public Const mdroPeakListFormatComprehensive As Short = 1
    Public Const mdroPeakListFormatDTA As Short = 2
    Public Const mdroPeakListFormatMZData As Short = 3

    Public Const mdroUnitsScanNumber As Short = 0
    Public Const mdroUnitsSeconds As Short = 3
    Public Const mdroUnitsMinutes As Short = 4

    Public Const mdroProcessingStatusUnknown As Short = -1
    Public Const mdroProcessingStatusInProgress As Short = 0
    Public Const mdroProcessingStatusCompleted As Short = 1
    Public Const mdroProcessingStatusCancelled As Short = 2
    Public Const mdroProcessingStatusError As Short = 3

    Public Const mdroMassTypeMZ As Short = 0
    Public Const mdroMassTypeMHPlusNeg As Short = 1
    Public Const mdroMassTypeMr As Short = 2

    Public Const mdroStmOpFlagRead As Short = 1
    Public Const mdroStmOpFlagWrite As Short = 2

    ''' <summary>
    ''' Bit flags meant to be combined with Or, e.g. Read Or Write Or Create gives 1 + 2 + 16 = 19.
    ''' </summary>
    Public Const stmobjFileModeFlagRead As Short = 1
    Public Const stmobjFileModeFlagWrite As Short = 2
    Public Const stmobjFileModeFlagAppend As Short = 4
    Public Const stmobjFileModeFlagTruncate As Short = 8
    Public Const stmobjFileModeFlagCreate As Short = 16
    Public Const stmobjFileModeFlagNewOnly As Short = 32
    Public Const stmobjFileModeFlagAddBOM As Short = 64
    Public Const stmobjFileModeFlagBinary As Short = 128

    Public Const mdroProjectFlagReadOnly As Short = 1
    Public Const mdroProjectFlagOverwrite As Short = 4

    Public Const mdroProjectStmFlagRead As Short = 1
    Public Const mdroProjectStmFlagWrite As Short = 2

    Public Const mdroProjectStmProcOpts As Short = 0
    Public Const mdroProjectStmPeakLists As Short = 1
    Public Const mdroProjectStmSearchStatus As Short = 2
    ''' <summary>
    ''' The stream ids are 0, 1, 2 and 4, so the last one does not follow on from the first three.
    ''' </summary>
    Public Const mdroProjectStmRover As Short = 4

    Public Const mdroProjectCtlrIdNone As Short = 0
    Public Const mdroProjectCtlrIdDaemon As Short = 1
    Public Const mdroProjectCtlrIdRover As Short = 2

    ''' <summary>
    ''' -1 marks that no dissociation value was given, and 0 marks an unknown method; the remaining
    ''' constants are fixed numeric ids.
    ''' </summary>
    Public Const mdroNoDissociationValue As Long = -1
    Public Const mdroUnknownDissociation As Long = 0
    Public Const mdroCollisionInducedDissociation As Long = 1000133
    Public Const mdroBeamTypeCID As Long = 1000422
    Public Const mdroHigherEnergyBeamTypeCID As Long = 1002481
    Public Const mdroTrapTypeCID As Long = 1002472
    Public Const mdroPlasmaDesorption As Long = 1000134
    Public Const mdroPostSourceDecay As Long = 1000135
    Public Const mdroSurfaceInducedDissociation As Long = 1000136
    Public Const mdroBlackbodyInfraredRadiativeDissociation As Long = 1000242
    Public Const mdroElectronCaptureDissociation As Long = 1000250
    Public Const mdroInfraredMultiphotonDissociation As Long = 1000262
    Public Const mdroSustainedOffResonanceIrradiation As Long = 1000281
    Public Const mdroLowEnergyCollisionInducedDissociation As Long = 1000433
    Public Const mdroPhotoDissociation As Long = 1000435
    Public Const mdroElectronTransferDissociation As Long = 1000598
    Public Const mdroPulsedQDissociation As Long = 1000599
    Public Const mdroInSourceCollisionInducedDissociation As Long = 1001880
    Public Const mdroLIFT As Long = 1002000

    Public Const SECTASK_DAEMONCLIENT As Short = 19
    Public Const SECTASK_UPLOAD_DISTILLER_XML As Integer = 27

    ''' <summary>
    ''' The notification filters are bit flags combined with Or into the dwNotifyFilter argument of
    ''' FindFirstChangeNotification.
    ''' </summary>
    Public Const FILE_NOTIFY_CHANGE_FILE_NAME As Integer = &H1
    Public Const FILE_NOTIFY_CHANGE_DIR_NAME As Integer = &H2
    Public Const FILE_NOTIFY_CHANGE_ATTRIBUTES As Integer = &H4
    Public Const FILE_NOTIFY_CHANGE_SIZE As Integer = &H8
    Public Const FILE_NOTIFY_CHANGE_LAST_WRITE As Integer = &H10
    Public Const FILE_NOTIFY_CHANGE_LAST_ACCESS As Integer = &H20
    Public Const FILE_NOTIFY_CHANGE_CREATION As Integer = &H40
    Public Const FILE_NOTIFY_CHANGE_SECURITY As Integer = &H100
    ''' <summary>
    ''' Win32 change-notification calls return this as a failed handle, so callers compare against
    ''' it before waiting on the handle.
    ''' </summary>
    Public Const INVALID_HANDLE_VALUE As Integer = -1
    Public Const ERROR_INVALID_FUNCTION As Integer = 1

    ''' <summary>
    ''' Uses the ANSI entry point, and handles are carried as 32-bit Integer values.
    ''' </summary>
    Public Declare Function FindFirstChangeNotification Lib "kernel32" Alias "FindFirstChangeNotificationA" (ByVal lpPathName As String, ByVal bWatchSubtree As Integer, ByVal dwNotifyFilter As Integer) As Integer
    Public Declare Function FindCloseChangeNotification Lib "kernel32" (ByVal hChangeHandle As Integer) As Integer
    Public Declare Function FindNextChangeNotification Lib "kernel32" (ByVal hChangeHandle As Integer) As Integer
    ''' <summary>
    ''' Blocks until the handle is signalled or dwMilliseconds passes; the return value tells which
    ''' happened.
    ''' </summary>
    Public Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
    ' Assume that generateCIMResponse is
    ' int GenerateCIMResponse(VARIANT BSTR uuid, VARIANT BSTR primer, VARIANT BSTR *response, int *rc);
    Private Declare Function GenerateCIMResponse Lib "cimhlpr.dll" Alias "#1" (<MarshalAs(UnmanagedType.LPStr)> ByVal uuid As String, <MarshalAs(UnmanagedType.LPStr)> ByVal primer As String, <MarshalAs(UnmanagedType.LPStr)> ByRef response As String, ByRef rc As Int32) As Int32
    ' Assume that NodeLockValues is
    ' int NodeLockValues(DWORD *info, VARIANT BSTR *machineId, VARIANT BSTR *lockCode );
    Private Declare Function NodeLockValues Lib "cimhlpr.dll" Alias "#2" (ByRef info As Object, ByRef machineId As Object, ByRef lockCode As Object) As Int32


    ''' <summary>
    ''' Writes the associated program path into the caller's lpResult buffer, so that buffer must be
    ''' allocated before the call, as TestForDistiller does with 255 spaces.
    ''' </summary>
    Public Declare Function FindExecutable Lib "shell32.dll" Alias "FindExecutableA" (ByVal lpFile As String, ByVal lpDirectory As String, ByVal lpResult As String) As Integer

    ''' <summary>
    ''' Values are the Win32 SetErrorMode bit flags and can be combined with Or.
    ''' </summary>
    Public Enum ErrorModes As UInt32
        SYSTEM_DEFAULT = 0UI
        SEM_FAILCRITICALERRORS = 1UI
        SEM_NOALIGNMENTFAULTEXCEPT = 4UI
        SEM_NOGPFAULTERRORBOX = 2UI
        SEM_NOOPENFILEERRORBOX = 32768UI
    End Enum
    ''' <summary>
    ''' Returns the previous error mode, so a caller can restore it later.
    ''' </summary>
    Public Declare Function SetErrorMode Lib "kernel32" (ByVal uMode As ErrorModes) As ErrorModes

    ''' <summary>
    ''' Each string field is appended verbatim, with no separators, when LoadPreferences builds the
    ''' ODBC connection string, so each registry value must carry its own keyword, '=' and trailing
    ''' delimiter.
    ''' </summary>
    Public Structure ODBC_CONNECTION_PARAMS

        ''' <summary>
        ''' Compared with the VistaDB engine value to choose the connection-string format.
        ''' </summary>
        Public engine As Integer

        Public driver As String
        Public user As String
        Public password As String
        Public database As String
        Public server As String
        Public port As String
        Public additional As String
    End Structure

    Public Structure DISTILLER_STATUS_INFO
        Public TaskId As String
        Public Title As String
        Public Server As String
        Public ResultsFile As String
        Public SubmittedAt As String
        Public StatusMsg As String
        Public ErrorCode As Long
    End Structure

    Public Structure RESULT_INFO
        Public file As String
        Public release As String
        Public queries As Integer
        Public num_hits As Integer
        Public h1 As String
        Public h1_text As String
        Public reptype As String
        Public sigscoreprot As Double
        Public selectpeptides As Short
        Public resultsperlscript As String
        Public resultsUrl As String
        Public exportpath As String
        ''' <summary>
        ''' A dynamic array that stays Nothing until it is sized or assigned.
        ''' </summary>
        Public lines() As String
    End Structure

    ''' <summary>
    ''' Returns True only after every registry key is applied, a base URL is present, and the
    ''' database connection attempt finishes; it returns False on an empty settings area, an invalid
    ''' or missing URL, or any exception, and logs each failure. Fields for keys that are not found
    ''' keep the defaults set here or their earlier values.
    ''' </summary>
    Function LoadPreferences() As Boolean
        ' Initialise parameters
        Dim sMyErrorString As String
        sMyErrorString = String.Empty

        Dim prefs As MascotLib.StringDictionary

        ' Any conversion failure inside the loop, e.g. CInt("abc") for TimeOut, lands in the outer
        ' Catch, is logged as MDS1042 and ends with False.
        Try
            ' The registry is the only way that an admin user can configure what a service runs
            Dim repos = New MascotLib.PreferenceStore(MascotLib.PreferenceStore.eArea.eGlobal, "Preferences", False)

            ' Get a dictionary of all the settings under the "Preferences" key in the registry
            prefs = repos.GetAllSettings()

            ' An empty dictionary means the Preferences key could not be read at all, so nothing
            ' else is attempted.
            If prefs.Count = 0 Then
                g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError,
                               0,
                               " ",
                               " ",
                               "(MDS1187) Unable to load preferences from registry.",
                               True)
                Return False
            End If
            'Set up the defaults
            InetTimeOut = 300
            ' Defaults are assigned before the loop so a key found in the registry overrides them
            ' and a missing key keeps them.
            InetAccessType = MascotLib.daemonInetAccessType.NoProxy
            InetProxy = ""
            InetProtocolMinor = 0
            ' peak_list_root is derived from this default straight away, so an AppDataPath key
            ' read later does not move the peak-list folder.
            myAppDataPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "QuasaNix", "Mascot Daemon")
            peak_list_root = IO.Path.Combine(myAppDataPath, "MGF")
            timer_tick_delay = 10
            no_data_delay = 10
            locked_out_delay = 60
            monitor_action_delay = 60
            follower_action_delay = 60
            MascotUserName = ""
            MascotPassword = ""
            ProxyUserName = ""
            ProxyPassword = ""
            WebUserName = ""
            WebPassword = ""

            insight_integration = 0 ' Default is no Insight integration - only export mgf
            use_batch_mode = 1  ' Assume batch mode is available in the Mascot server 
            command_line_mode = daemonCommandLineMode.AutoDetect
            peak_list_encoding = System.Text.Encoding.Default.CodePage

            'parse in the settings from the registry 
            Dim od As New ODBC_CONNECTION_PARAMS
            ' Keys are handled in dictionary order, so a bad BaseUrl returns before later keys are
            ' applied.
            For Each key As String In prefs.Keys
                Dim value As String = prefs.Item(key)

                Select Case key
                    Case "BaseUrl"
                        If value.Length < 15 Or Not (value.StartsWith("http://") Or value.StartsWith("https://")) Then
                            sMyErrorString = "(MDS1175) Mascot URL must start with http:// or https://"
                            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, 0, " ", " ", sMyErrorString, False)
                            Return False
                        End If
                        default_mascot_url = value
                    Case "PeakListRoot"
                        peak_list_root = GetLocalName(value)
                    Case "AppDataPath"
                        myAppDataPath = GetLocalName(value)
                    Case "InsightIntegration"
                        insight_integration = CInt(value)
                    Case "UseBatchMode"
                        use_batch_mode = CInt(value)
                    Case "CommandLineMode"
                        command_line_mode = CInt(value)
                    Case "TimeOut"
                        InetTimeOut = CInt(value)
                    Case "AccessType"
                        InetAccessType = CShort(value)
                    Case "Proxy"
                        InetProxy = value
                    Case "Protocol"
                        InetProtocolMinor = CInt(value)
                    Case "OdbcDbEngine"
                        od.engine = CInt(value)
                    Case "OdbcDbDriver"
                        od.driver = value
                    Case "OdbcDbUser"
                        od.user = value
                    Case "OdbcDbPassword"
                        ' Stored passwords are passed through Decrypt; the other password keys
                        ' follow the same pattern.
                        od.password = Decrypt(value)
                    Case "OdbcDbDatabase"
                        od.database = value
                    Case "OdbcDbServer"
                        od.server = value
                    Case "OdbcDbPort"
                        od.port = value
                    Case "OdbcDbAdditional"
                        od.additional = value
                    Case "TimerTick"
                        timer_tick_delay = CShort(value)
                    Case "NoDataDelay"
                        no_data_delay = CShort(value)
                    Case "LockedOutDelay"
                        locked_out_delay = CShort(value)
                    Case "MonitorActionDelay"
                        monitor_action_delay = CShort(value)
                    Case "FollowerActionDelay"
                        follower_action_delay = CShort(value)
                    Case "MascotUserName"
                        MascotUserName = value
                    Case "MascotPassword"
                        MascotPassword = Decrypt(value)
                    Case "ProxyUserName"
                        ProxyUserName = value
                    Case "ProxyPassword"
                        ProxyPassword = Decrypt(value)
                    Case "WebUserName"
                        WebUserName = value
                    Case "WebPassword"
                        WebPassword = Decrypt(value)
                    Case "ParametersFromFile"
                        ' Any value other than exactly "0", including an empty string, turns the
                        ' flag on.
                        g_bparametersFromFile = CBool(IIf(value = "0", False, True))
                    Case "CopyEventLogToTable"
                        g_bEventsToTable = CBool(IIf(value = "0", False, True))
                    Case "PeakListEncoding"
                        peak_list_encoding = CInt(value)
                    Case "DistillerThreads"
                        ' A request above the core count is capped, e.g. 16 on an 8-core machine
                        ' gives 8; zero or negative values pass through unchanged.
                        If CInt(value) < Environment.ProcessorCount Then
                            max_distiller_threads = CInt(value)
                        Else
                            max_distiller_threads = Environment.ProcessorCount
                        End If
                    Case Else
                        'do nothing, not all prefs keys may be handled in this layer
                End Select
            Next
            ' An unset String field is Nothing, which compares equal to "" in VB, so this also
            ' catches a BaseUrl key that was never present.
            If default_mascot_url = "" Then
                sMyErrorString = "(MDS1176) No default Mascot URL in registry"
                g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, 0, " ", " ", sMyErrorString, False)
                Return False
            End If

            Dim Server As New MascotLib.HttpRequestResponse("", default_mascot_url & "client.pl?version", ThisApp)

            'construct the connecting string from the ODBC parameters
            iOdbcDbEngine = od.engine
            ' Only the database path is used, quoted, e.g. C:\data\d.vdb becomes data
            ' source='C:\data\d.vdb'.
            If iOdbcDbEngine = MascotDataAccess.MascotDBConnection.eDbEngine.VistaDB Then
                Dim vistaDBconnectionString As New System.Text.StringBuilder
                vistaDBconnectionString.Append("data source='")
                vistaDBconnectionString.Append(od.database)
                vistaDBconnectionString.Append("'")
                strADOConnect = vistaDBconnectionString.ToString
                g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eInformation, 0, " ", " ", "Using embedded VistaDB database: " + od.database, False)
            Else
                ' Fragments are joined in a fixed order, with driver first and additional last.
                Dim sqlconnectionString As New System.Text.StringBuilder
                sqlconnectionString.Append(od.driver)
                sqlconnectionString.Append(od.user)
                sqlconnectionString.Append(od.password)
                sqlconnectionString.Append(od.database)
                sqlconnectionString.Append(od.server)
                sqlconnectionString.Append(od.port)
                sqlconnectionString.Append(od.additional)
                ' The real connection string is captured before masking, so only the logged copy
                ' hides the password.
                strADOConnect = sqlconnectionString.ToString
                If od.password > "" Then
                    ' Assumes a "KEY=value;" fragment: for "PWD=abc;" the '=' is at index 3, the
                    ' substring starts at 4 with length 8 - 3 - 2 = 3, giving "abc", and the log
                    ' shows "PWD=******;".
                    Dim separator As Integer = od.password.IndexOf("="c)
                    Dim password As String = od.password.Substring(separator + 1, od.password.Length - separator - 2)
                    Dim obfuscatedPassword As String = od.password.Replace(password, "******")
                    sqlconnectionString.Replace(od.password, obfuscatedPassword)
                End If
                g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eInformation, 0, " ", " ", "Database connection string: " + sqlconnectionString.ToString, False)
            End If
            ' Opening the event table is a probe: if construction or Reload throws, the table is
            ' treated as absent and logging stays on the existing log.
            Using db As New MascotDataAccess.MascotDBConnection(strADOConnect, iOdbcDbEngine)
                Dim t As MascotLib.DaemonEventTable = Nothing
                Try
                    t = New MascotLib.DaemonEventTable(db)
                    t.Reload()
                Catch
                    t = Nothing
                End Try
                If t IsNot Nothing Then
                    ' This is the first time the database is used since the event log was created.
                    ' Throw away whatever we wrote to the log file and switch permanently
                    ' to the db for logging
                    g_Log.Close()
                    ' Uses g_bEventsToTable, which the CopyEventLogToTable key may have set
                    ' earlier in the loop.
                    g_Log = New MascotLib.MascotLog(g_bEventsToTable, strADOConnect, iOdbcDbEngine)
                    g_Log.Open(IO.FileAccess.Write)
                End If
            End Using

            'report back with success/failure
            Return True
        Catch ex As Exception
            ' In a Catch block VB fills the Err object from the exception, so Err.Number and
            ' Err.Description describe ex.
            sMyErrorString = "(MDS1042) " & Err.Number & ": " & Err.Description
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, 0, " ", " ", sMyErrorString, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns True only when the COM agent manager can be created, the library version can be read
    ''' and is at least 2.7, and licence registration and probing succeed. The install path and
    ''' feature flags are worked out after the result is already True, so failures there only reduce
    ''' the flags.
    ''' </summary>
    Public Function TestForDistiller() As Boolean
        Dim myQuantPath As String
        TestForDistiller = False
        Try
            ' Test whether we can create an instance of the agent manager interface
            Dim myMngr As New mdroapi.AgentMgr
        Catch ex As Exception
            ' A COM error with that particular error code ends the check without a log entry; any
            ' other failure is logged as MDS1107.
            If Not TypeOf ex Is System.Runtime.InteropServices.COMException OrElse CType(ex, System.Runtime.InteropServices.COMException).ErrorCode <> -2147221164 Then
                g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, 0, " ", " ", "(MDS1107) " & ex.Message, False)
            End If
            Exit Function
        End Try
        ' A second manager instance is created for the version read and licence steps; the one
        ' above only proved that creation works.
        Dim myMgr As New mdroapi.AgentMgr
        Dim fo As New mdroapi.Distiller
        Dim sERRskip As String
        Try
            sDistillerVersion = ""
            Dim vers As Object = fo.Version
            Dim i As Short
            For i = LBound(vers) To UBound(vers)
                sDistillerVersion &= vers(i)
                If i < UBound(vers) Then
                    sDistillerVersion &= "."
                End If
            Next i
        Catch ex1 As Exception
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, 0, " ", " ", "(MDS1108) " & ex1.Message, False)
            Exit Function
        End Try
        If Val(sDistillerVersion) < 2.7 Then
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eWarning, 0, " ", " ", "Found unsupported version of Mascot Distiller library (MDRO) version " & sDistillerVersion, False)
            Exit Function
        Else
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eInformation, 0, " ", " ", "Found Mascot Distiller library (MDRO) version " & sDistillerVersion, False)
        End If
        If Val(sDistillerVersion) >= 2.3 Then
            ' The licence response comes from the native helper, seeded with the manager's
            ' Context, and is then passed to Register.
            myQuantPath = CIMClientResponse("ff0a27e4-91df-4689-8478-be9cd6808c35", myMgr.Context)
        Else
            myQuantPath = CIMClientResponse("637d2fed-c76b-4f5b-955d-29df6c6a9222", myMgr.Context)
        End If
        Try
            ' Register and Probe both sit in one Try, so an exception from either is reported as a
            ' missing licence.
            myMgr.Register(myQuantPath)
            myMgr.Probe(0)
        Catch ex As Exception
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eWarning, 0, " ", " ", "Unable to locate a valid product licence for using Mascot Distiller as data import filter", False)
            Exit Function
        End Try
        TestForDistiller = True
        ' A fallback used only when the .rov file association lookup below gives no usable path.
        myDistillerPath = IO.Path.Combine("C:\", "Program Files", "QuasaNix", TaskLabelDistiller, "MascotDistiller.exe")
        ' A preallocated buffer for FindExecutable to write a null-terminated path into.
        Dim szPath As String = Space$(255)
        Dim lPos As Short
        sERRskip = IO.Path.Combine(My.Application.Info.DirectoryPath, "dummy.rov")
        ' A return value of 22 or less, or a buffer left as all spaces, is treated as no
        ' association.
        If (FindExecutable(sERRskip, vbNullString, szPath) <= 22) Or IsNothing(szPath) Or szPath = Space$(255) Then
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eWarning, 0, " ", " ", "No file association found for Distiller project files (*.rov). Suggest re-installing Distiller.", False)
        Else
            ' InStr is 1-based, so Left$(szPath, lPos - 1) keeps exactly the characters before the
            ' terminating null; positions of 20 or less leave the fallback path in place.
            lPos = CShort(InStr(szPath, vbNullChar))
            If lPos > 20 Then
                myDistillerPath = Left$(szPath, lPos - 1)
            End If
        End If
        ' If the executable is missing, the flags below keep their previous values and
        ' myDistillerPath stays a full file path instead of a folder.
        If IO.File.Exists(myDistillerPath) Then
            Dim myDistillerExe As String = IO.Path.GetFileName(myDistillerPath)
            ' From here on myDistillerPath holds the folder, and the file name is kept separately
            ' for the command calls.
            myDistillerPath = IO.Path.GetDirectoryName(myDistillerPath)
            DistillerQuantOK = False
            DistillerSearchOK = False
            DistillerMascotSecurityOK = False
            MultiSiteMods = False
            DistillerWebAuthOK = False
            If Val(sDistillerVersion) >= 2.3 Then
                Dim sOutput As String
                sOutput = GetCommandOutput(IO.Path.Combine(myDistillerPath, myDistillerExe), "/version", True, False, True)
                g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eInformation, 0, " ", " ", "Found Mascot Distiller Workstation version " & sOutput, False)
                If Val(sOutput) > 0 Then
                    Dim words() As String
                    Dim dTest As Decimal
                    words = Split(sOutput & ".0.0.0", ".")
                    If IsArray(words) Then
                        dTest = CDec(((Val(words(0)) * 1000 + Val(words(1))) * 1000 + Val(words(2))) * 1000 + Val(words(3)))
                        If dTest >= 2003002000 Then
                            DistillerMascotSecurityOK = True
                        End If
                        If dTest >= 2004003000 Then
                            MultiSiteMods = True
                        End If
                        If dTest >= 2007242000 Then
                            DistillerWebAuthOK = True
                        End If
                    End If
                End If
                sOutput = GetCommandOutput(IO.Path.Combine(myDistillerPath, myDistillerExe), "/features", True, False, True)
                ' The quant flag can only be set when the search substring is also present in the
                ' output.
                If sOutput > "" Then
                    If InStr(sOutput, "2.2.1") > 0 Then
                        DistillerSearchOK = True
                        If InStr(sOutput, "2.2.3") > 0 Then
                            DistillerQuantOK = True
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Calls the native helper with the uuid and primer and returns its response on a zero result;
    ''' otherwise it logs the hexadecimal result, plus ":rc" when rc is nonzero, and returns "".
    ''' </summary>
    Public Function CIMClientResponse(uuid As String, primer As String) As String
        CIMClientResponse = ""
        Dim rc As Int32
        Dim response As Object = Nothing
        Dim retVal As Object


        retVal = GenerateCIMResponse(uuid, primer, response, rc)
        If 0 = retVal Then
            CIMClientResponse = response
            Exit Function
        End If

        ' e.g. a return of 26 with rc 3 is logged as "1A:3".
        Dim sRC As String = Hex$(retVal)
        If rc <> 0 Then
            sRC &= ":" & rc
        End If
        Dim sMsg As String = "(MDS1075) " & -2147220991 & ": " & "CIMClientResponse " & sRC
        g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, 0, " ", " ", sMsg, False)

    End Function

    ''' <summary>
    ''' Declared without As, so the Boolean result comes back boxed as Object; any exception from
    ''' the update is logged as MDS1110 and gives False.
    ''' </summary>
    Public Function TryToUpdate(Table As MascotLib.IDaemonDataSource)
        Dim succeeded As Boolean = True
        Dim sError As String = ""
        Try
            MascotLib.Utilities._TryToUpdate(Table)
        Catch ex As Exception
            sError = "(MDS1110) Error updating " & Table.ToString & " " & ex.Message
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, 0, " ", " ", sError, False)
            succeeded = False
        End Try
        Return succeeded
    End Function

    ''' <summary>
    ''' Same pattern as TryToUpdate for a single record, logged as MDS1188, with a Boolean return
    ''' type.
    ''' </summary>
    Public Function TryToUpdateRow(Table As MascotLib.IDaemonDataSource, Row As MascotDataAccess.DaemonDataRecord) As Boolean
        Dim succeeded As Boolean = True
        Dim sError As String = ""
        Try
            MascotLib.Utilities._TryToUpdateRow(Table, Row)
        Catch ex As Exception
            sError = "(MDS1188) Error updating " & Table.ToString & " " & ex.Message
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, 0, " ", " ", sError, False)
            succeeded = False
        End Try
        Return succeeded
    End Function

    ''' <summary>
    ''' Retries the insert until it succeeds or fails 11 times, and returns the inserted result or 0
    ''' after the last failure.
    ''' </summary>
    Public Function TryToAddNew(Table As MascotLib.IDaemonDataSource, ByVal record As MascotDataAccess.DaemonDataRecord) As Integer
        Dim sError As String = ""
        Dim i As Integer
        Dim retcd As Integer
        i = 0
        Do
            Try
                retcd = MascotLib.Utilities._TryToAddNew(Table, record)
                Exit Do
            Catch ex As Exception
                i = i + 1
                ' InStr returns a position, so any nonzero match counts as True; only this
                ' message, compared case-insensitively, causes a 60-second wait, and other errors
                ' retry at once.
                If InStr(ex.Message, "Cannot open any more tables", CompareMethod.Text) Then Threading.Thread.Sleep(60000)
                ' i counts failures, so the give-up branch runs on the 11th failure.
                If i > 10 Then
                    sError = "(MDS1111) Error adding record to " & Table.Source & " " & ex.Message
                    g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, 0, " ", " ", sError, False)
                    retcd = 0
                    Exit Do
                End If
            End Try
        Loop
        Return retcd
    End Function

    Public Function getMascotUrl(ByRef parameter_set As String) As String
        Return ""
    End Function

    ''' <summary>
    ''' Starts with "Error n" so the caller still gets text if every HTTP request fails or a runtime
    ''' error jumps to the handler.
    ''' </summary>
    Public Function GetMascotErrorText(ByRef URL As String, ByRef errNum As Short, taskID As String, ServerVersion As String) As String
        ' Obtain a user-friendly error text
        GetMascotErrorText = "Error " & CStr(errNum)
        On Error GoTo Err_Handler

        Dim errMessage = ""
        Dim sUrl As String
        ' Servers at 2.5.1 or later are asked first for the task's last error; an empty or
        ' whitespace reply, or one starting with "problem=", falls back to the lookup by error
        ' number.
        If AtLeastVersion(ServerVersion, "2.5.1") Then
            sUrl = URL & "client.pl?last_error&task_id=" & taskID
            If MascotLib.Utilities.GetHttpDocWrapper(sUrl, False, errMessage, ThisApp) Then
                If IsDBNull(errMessage) Or String.IsNullOrWhiteSpace(errMessage) Or Left$(errMessage, 8) = "problem=" Then
                    sUrl = URL & "ms-geterror.exe?" & CStr(errNum)
                    If MascotLib.Utilities.GetHttpDocWrapper(sUrl, False, errMessage, ThisApp) Then
                        GetMascotErrorText = errMessage
                    End If
                Else
                    GetMascotErrorText = errMessage
                End If
            End If
        Else
            sUrl = URL & "ms-geterror.exe?" & CStr(errNum)
            If MascotLib.Utilities.GetHttpDocWrapper(sUrl, False, errMessage, ThisApp) Then
                GetMascotErrorText = errMessage
            End If
        End If
        Exit Function

' Logs the runtime error and returns whatever text had been assigned by then.
Err_Handler:
        Dim sMsg As String
        sMsg = "(MDS1043) " & CStr(Err.Number) & ": " & Err.Description
        g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, 0, " ", " ", sMsg, False)
    End Function

    ''' <summary>
    ''' Returns Nothing after logging when the library raises a MascotException, using that
    ''' exception's own category as the log level; other exception types are not caught here.
    ''' </summary>
    Public Function tolVal(ByRef tolerance As Single, ByRef [unit] As String, ByRef mass As Single) As Object
        Try
            tolVal = MascotLib.Utilities._tolVal(tolerance, [unit], mass)
        Catch ex As MascotLib.MascotException
            g_Log.AddEvent(ex.Category, 0, " ", " ", "(MDS1112) " & ex.Message, False)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' The parameter shadows the module's CmdArgs field. The match is exact but case-insensitive,
    ''' and any error such as a non-array argument is swallowed and gives False.
    ''' </summary>
    Public Function IsCmdArgSet(ByRef CmdArgs As Object, ByRef strTest As String) As Boolean
        Dim I As Short
        IsCmdArgSet = False
        Try
            For I = 0 To UBound(CmdArgs)
                If UCase(CmdArgs(I)) = UCase(strTest) Then
                    IsCmdArgSet = True
                    Exit Function
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Reads the service's access list in SDDL form, appends one access-allowed entry string,
    ''' writes the result back and saves it.
    ''' </summary>
    Public Sub SetServiceSecurity()

        Dim ps As New MascotLib.ServiceProcessSecurity(True,
                                               System.Security.AccessControl.ResourceType.Service,
                                               "MascotDaemonEngine",
                                               Security.AccessControl.AccessControlSections.Access)
        Dim sddl As String = ps.GetSecurityDescriptorSddlForm(Security.AccessControl.AccessControlSections.Access)

        sddl &= "(A;;RPWPDT;;;WD)"
        ps.SetSecurityDescriptorSddlForm(sddl, Security.AccessControl.AccessControlSections.Access)
        ps.save()
    End Sub

    Public Function AtLeastVersion(ByRef got As String, ByRef want As String) As Boolean
        AtLeastVersion = False
        Dim dTest, dWant As Double
        Dim words() As String
        Dim wantWords() As String
        If got = "" Then Exit Function
        If Val(got) = 0 Then Exit Function
        words = Split(got & ".0.0", ".")
        If IsArray(words) Then
            dTest = (Val(words(0)) * 1000 + Val(words(1))) * 1000 + Val(words(2))
            If want = "" Then Exit Function
            If Val(want) = 0 Then Exit Function
            wantWords = Split(want & ".0.0", ".")
            If IsArray(wantWords) Then
                dWant = (Val(wantWords(0)) * 1000 + Val(wantWords(1))) * 1000 + Val(wantWords(2))
                If dTest >= dWant Then
                    AtLeastVersion = True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Always leaves modWords with at least one element; an empty input gives a single "" entry.
    ''' </summary>
    Public Sub SplitModString(sModList As String, ByRef modWords() As String)
        ' In Mascot release 2.1, parse_decoy_data.pl outputs the comma as the
        ' separator between variable modifications, but in pre 2.1 versions
        ' an '@' was used. However in some cases residue substitutions can still
        ' contain an '@', so we'll look for a comma, then an '@', then if it is
        ' not clear what the delimiter is take the whole string as a single entry.
        If sModList = "" Then
            ReDim modWords(0)
            modWords(0) = ""
            Exit Sub
        End If
        ' The three regexes only count occurrences of '@', ',' and " (", and those counts pick the
        ' split rule.
        Dim oCountAts, oCountCommas, oCountParens As System.Text.RegularExpressions.Regex
        oCountAts = New System.Text.RegularExpressions.Regex("@")
        Dim nCountAts As Integer = oCountAts.Matches(sModList).Count
        oCountCommas = New System.Text.RegularExpressions.Regex(",")
        Dim nCountCommas As Integer = oCountCommas.Matches(sModList).Count
        oCountParens = New System.Text.RegularExpressions.Regex(" \(")
        Dim nCountModsInNames As Integer = oCountParens.Matches(sModList).Count
        If nCountCommas = 0 And nCountAts = 0 Then
            ReDim modWords(0)
            modWords(0) = sModList
            Exit Sub
        End If
        ' Any '@' wins over commas, and a single " (" keeps the whole string, e.g. "Foo (A,B)"
        ' stays one entry while "Oxidation (M),Phospho (ST)" has two and splits into two. Split
        ' keeps empty entries and does not trim spaces.
        If nCountAts > 0 Then
            modWords = sModList.Split("@".ToCharArray)
        ElseIf nCountModsInNames = 1 Then
            ReDim modWords(0)
            modWords(0) = sModList
        Else
            modWords = sModList.Split(",".ToCharArray)
        End If
    End Sub

    ''' <summary>
    ''' Returns the install root only when the registry points to a folder with a sibling
    ''' cgi\nph-mascot.exe, ms-status.exe exits with 0, and ms-searchcontrol reports the task as
    ''' "id_assigned"; every other outcome returns "".
    ''' </summary>
    Public Function GetMascotExecutablePath(mascot_task_id As String) As String
        Dim mascotKey As Microsoft.Win32.RegistryKey = Nothing
        Dim mascot_exec_path As String
        Dim cwd As String
        Try
            ' The 32-bit registry view is tried first, then the native one.
            mascotKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\QuasaNix\Mascot\1.00\", False)
            If IsNothing(mascotKey) Then
                mascotKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\QuasaNix\Mascot\1.00\", False)
            End If
            ' If neither key exists mascotKey is Nothing, this access throws, and the Catch
            ' returns "".
            If mascotKey.ValueCount > 0 Then
                mascot_exec_path = CStr(mascotKey.GetValue("MonitorFolder"))
                If IsNothing(mascot_exec_path) Then
                    GetMascotExecutablePath = ""
                    Exit Function
                End If
                If IO.File.Exists(IO.Path.Combine(mascot_exec_path, "..", "cgi", "nph-mascot.exe")) Then
                    ' The install root is taken as the parent of MonitorFolder, the same level
                    ' where the cgi folder was just checked.
                    mascot_exec_path = IO.Directory.GetParent(mascot_exec_path).ToString()
                Else
                    GetMascotExecutablePath = ""
                    Exit Function
                End If
            Else
                GetMascotExecutablePath = ""
                Exit Function
            End If
        Catch ex As Exception
            ' Assume there is no Mascot Server running on this node
            GetMascotExecutablePath = ""
            Exit Function
        Finally
            If mascotKey IsNot Nothing Then mascotKey.Close()
        End Try

        ' Check if Mascot is running
        ' Add TaskID to check just this search (on clusters)
        cwd = My.Computer.FileSystem.CurrentDirectory
        Try
            My.Computer.FileSystem.CurrentDirectory = IO.Path.Combine(mascot_exec_path, "x-cgi")
            ' Only MascotException is caught here; other exceptions leave the function, with the
            ' Finally block still restoring the working directory.
            If MascotLib.Utilities._ExecCmd("ms-status.exe", "", True, ProcessWindowStyle.Hidden) <> 0 Then
                GetMascotExecutablePath = ""
                Exit Function
            End If
        Catch ex As MascotLib.MascotException
            GetMascotExecutablePath = ""
            Exit Function
        Finally
            My.Computer.FileSystem.CurrentDirectory = cwd
        End Try
        Dim sMascotStatus As String
        Try
            ' Emulate what _ExecCmd does - it always leaves the daemon in the bin dir.
            My.Computer.FileSystem.CurrentDirectory = IO.Path.Combine(mascot_exec_path, "bin")
            Dim psi As New ProcessStartInfo("ms-searchcontrol.exe")

            'Add the parameters 
            psi.Arguments = "--status --taskID """ & Replace(mascot_task_id, """", "") & """"
            ' Don't create a usable window
            psi.CreateNoWindow = True
            ' Don't invoke a shell window
            psi.UseShellExecute = False
            ' Redirect output to stdout
            psi.RedirectStandardOutput = True

            ' Create the process object
            Using p As New Process With {.StartInfo = psi}
                ' Start it
                p.Start()
                Using reader As IO.StreamReader = p.StandardOutput
                    ' Standard output is read to the end before WaitForExit, so a child that fills
                    ' the pipe buffer cannot block both processes.
                    sMascotStatus = reader.ReadToEnd
                End Using
                p.WaitForExit()
            End Using
        Catch ex As Exception
            GetMascotExecutablePath = ""
            Exit Function
        Finally
            My.Computer.FileSystem.CurrentDirectory = cwd
        End Try


        If sMascotStatus.Contains("id_assigned") Then
            ' only return the path if the process is owned by the same user account on this node
            GetMascotExecutablePath = mascot_exec_path
        Else
            GetMascotExecutablePath = ""
        End If
    End Function

End Module
