Imports System.Windows.Forms
Imports System.IO
Imports System.Xml
Imports System.Xml.Schema
Imports System.Diagnostics
Imports System.Reflection
Imports MascotDataAccess

Public Module Utilities

    Public g_Log As MascotLog = Nothing
    Private DirSepChar As String = System.IO.Path.DirectorySeparatorChar.ToString
    ''' <summary>
    ''' NeedToExit keeps its lock writer in one of these two fields and CreatePidLockFile keeps its
    ''' writer in PidFileLock; they stay open for the life of the process, and other instances
    ''' detect that open handle.
    ''' </summary>
    Private MascotDaemonLock As System.IO.StreamWriter
    Private MascotDaemonEngineLock As System.IO.StreamWriter
    Private PidFileLock As StreamWriter
    Public g_bEventsToTable As Boolean = False
    Public g_bparametersFromFile As Boolean = True

    Public WebUserName As String
    Public WebPassword As String
    Public ProxyUserName As String
    Public ProxyPassword As String
    Public MascotUserName As String
    Public MascotPassword As String

    Public InetProxy As String
    Public InetTimeOut As Integer
    Public InetAccessType As Short
    Public InetProtocolMinor As Integer

    Public Structure MASCOT_USERS
        Public user_name As String
        Public user_id As Short
        Public user_type As Short
        Public user_full_name As String
        Public user_email As String
    End Structure


    ''' <summary>
    ''' Holds the WMI disk-share query made by GetLocalName; once it is filled, every later call
    ''' reuses it, so shares created afterwards are not seen.
    ''' </summary>
    Public Items As System.Management.ManagementObjectCollection = Nothing

    ''' <summary>
    ''' Turns each character code into a number scaled by fixed factors and by the character's
    ''' 1-based position, then concatenates the Str results; empty or Nothing input gives an empty
    ''' string.
    ''' </summary>
    Public Function Encrypt(ByRef varPass As String) As String
        Dim strTempPass As String = ""
        Dim sngTempChar As Double = 0
        Dim intI As Short = 0

        For intI = 1 To Len(varPass)
            sngTempChar = Asc(Mid(varPass, intI, 1))
            ' Str puts a space before non-negative numbers and always uses a period as the decimal
            ' point, so the output is a space-separated list that Decrypt can split in any
            ' culture.
            strTempPass = strTempPass & Str(sngTempChar * 1.45 / 2.13 * 1.19 * intI)
        Next intI

        Encrypt = strTempPass

    End Function
    ''' <summary>
    ''' Reverses Encrypt: it reads each space-separated number, undoes the scaling with the same
    ''' constants and position, and rebuilds the string; Nothing or empty input returns an empty
    ''' string.
    ''' </summary>
    Public Function Decrypt(ByRef varEncrypt As String) As String
        Dim strTempPass As String = ""
        Dim sngTempChar As Double = 0
        Dim intI As Short = 0
        Dim varTempAry() As String

        If Not String.IsNullOrEmpty(varEncrypt) Then
            ' Trim drops the space Str put before the first number, so Split yields no empty first
            ' element.
            varTempAry = Split(Trim(varEncrypt), " ")

            For intI = 0 To UBound(varTempAry)
                sngTempChar = Val(Trim(varTempAry(intI)))
                ' intI is zero-based here while Encrypt's position was one-based, hence intI + 1.
                sngTempChar = sngTempChar / 1.45 * 2.13 / 1.19 / (intI + 1)
                ' The Double is rounded to an Integer on its way into ChrW, which absorbs the
                ' floating-point error from the multiply/divide round trip.
                strTempPass = strTempPass & ChrW(sngTempChar)
            Next intI
        End If

        Decrypt = strTempPass
    End Function


    ''' <summary>
    ''' Each overload maps a missing value (a Nothing string, or a Nullable without a value) to the
    ''' supplied default; an empty string does not count as missing.
    ''' </summary>
    Public Function GetFieldOrDefault(ByVal value As String, ByVal _default As String) As String
        If value Is Nothing Then
            Return _default
        Else
            Return value
        End If
    End Function

    Public Function GetFieldOrDefault(ByVal value As Short?, ByVal _default As Short) As Short
        If Not value.HasValue Then
            Return _default
        Else
            Return value.Value
        End If
    End Function

    Public Function GetFieldOrDefault(ByVal value As Integer?, ByVal _default As Integer) As Integer
        If Not value.HasValue Then
            Return _default
        Else
            Return value.Value
        End If
    End Function

    Public Function GetFieldOrDefault(ByVal value As Boolean?, ByVal _default As Boolean) As Boolean
        If Not value.HasValue Then
            Return _default
        Else
            Return value.Value
        End If
    End Function

    Public Function GetFieldOrDefault(ByVal value As DateTime?, ByVal _default As DateTime) As DateTime
        If Not value.HasValue Then
            Return _default
        Else
            Return value.Value
        End If
    End Function

    Public Function GetFieldOrDefault(ByVal value As Single?, ByVal _default As Single) As Single
        If Not value.HasValue Then
            Return _default
        Else
            Return value.Value
        End If
    End Function

    Public Function GetFieldOrDefault(ByVal value As Double?, ByVal _default As Double) As Double
        If Not value.HasValue Then
            Return _default
        Else
            Return value.Value
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the status page is fetched and its text contains neither fatal-error
    ''' marker; any exception counts as down.
    ''' </summary>
    Public Function IsServerAlive(ByRef sURL As String, ByRef sUserAgent As String) As Boolean
        Dim sResponse As String
        Dim bRetVal As Boolean = False

        Try
            ' sURL is joined directly to the script name, so it must already end with a slash.
            If GetHttpDocWrapper(sURL & "get_params.pl?Show=MS_STATUSXML", False, sResponse, sUserAgent) Then
                'Mascot server is running but fatal error, it is as good as down!
                If InStr(LCase(sResponse), "<msst:errorcode>327</msst:errorcode>") > 0 Or InStr(LCase(sResponse), "fatal error: failed to initialise the memory map") > 0 Then
                Else
                    ' Reached only when the lower-cased response holds neither the 327 error-code
                    ' element nor the memory-map failure text; LCase makes both checks
                    ' case-insensitive.
                    bRetVal = True
                End If
            End If
        Catch ex As Exception

        End Try

        Return bRetVal

    End Function

    ''' <summary>
    ''' Sends a request with an empty post body; both the Boolean result and the text placed in
    ''' sDocument come from SendRequest.
    ''' </summary>
    Public Function GetHttpDocWrapper(ByRef sURL As String, ByRef bSilent As Boolean, ByRef sDocument As String, ByRef sUserAgent As String) As Boolean
        Dim sPostData As String = ""
        Return New HttpRequestResponse("", sURL, sUserAgent).SendRequest(sDocument, sPostData)

    End Function

    ''' <summary>
    ''' Helper function to make POST requests
    ''' </summary>
    ''' <param name="sURL">URL (without query string) to retrieve</param>
    ''' <param name="sPostData">Post data for the URL</param>
    ''' <param name="bSilent">Do not throw on error if true</param>
    ''' <param name="sDocument">On successful return contains document text</param>
    ''' <returns>True (and stores the document in sDocument), or False on failure</returns>
    '''
    Public Function PostHttpDocWrapper(ByRef sURL As String, ByRef sPostData As String, ByRef bSilent As Boolean, ByRef sDocument As String, ByRef sUserAgent As String) As Boolean
        ' Follows the same flow as GetHttpDocWrapper, but sets the method and content type before
        ' SendRequest so the body goes out as a form POST.
        Dim objReqRsp As HttpRequestResponse = New HttpRequestResponse("", sURL, sUserAgent)
        objReqRsp.REQUEST_METHOD = "POST"
        ' With this content type, sPostData must already be URL-encoded name=value pairs, because
        ' nothing here encodes it.
        objReqRsp.CONTENT_TYPE = "application/x-www-form-urlencoded"

        Return objReqRsp.SendRequest(sDocument, sPostData)

    End Function


    ''' <summary>
    ''' Gets total size of files in a folder.
    ''' </summary>
    ''' <param name="DirPath">Directory path</param>
    ''' <param name="IncludeSubFolders">Include sub-folders?</param>
    ''' <returns>Size of all files in bytes.</returns>
    Public Function GetFolderSize(ByVal DirPath As String, _
                                  Optional ByVal IncludeSubFolders As Boolean = True) As Long
        ' Sums file lengths in this folder and, unless IncludeSubFolders is False, in every folder
        ' below it; e.g. a 100-byte file plus a subfolder holding 50 bytes gives 150, or 100
        ' without subfolders.
        Dim RetVal As Long
        Dim DirInfo As New DirectoryInfo(DirPath)
        Dim fi As FileInfo
        Dim SubDirInfo As DirectoryInfo
        'First total the files in this directory.
        For Each fi In DirInfo.GetFiles()
            RetVal += fi.Length
        Next fi
        'Then recurse through the subdirectories.
        If IncludeSubFolders Then
            For Each SubDirInfo In DirInfo.GetDirectories()
                ' Nested calls always pass True, so the flag only decides whether the first level
                ' of subfolders is entered.
                RetVal += GetFolderSize(SubDirInfo.FullName, True)
            Next SubDirInfo
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' Returns 1 once the program has started, 0 if Process.Start yields no process, or the exit
    ''' code when WaitForFinish is set; any exception is rethrown as a MascotException tagged
    ''' MDS1026.
    ''' </summary>
    Public Function _ExecCmd(ByRef CmdLine As String, ByRef Args As String, ByRef WaitForFinish As Boolean, ByRef WindowType As ProcessWindowStyle) As Integer

        Try
            Dim RetVal As Integer = 0
            Dim processStartInfo As New System.Diagnostics.ProcessStartInfo(CmdLine.Trim(""""c, "'"c)) ' a quoted program path is found by its path without the quotes
            processStartInfo.WindowStyle = WindowType

            If Not String.IsNullOrEmpty(Args) Then
                processStartInfo.Arguments = Args
            End If
            Dim processNew As Process
            ' With shell execution, Start returns Nothing when no new process is started, which is
            ' why the result is checked.
            processNew = System.Diagnostics.Process.Start(processStartInfo)
            If processNew IsNot Nothing Then
                RetVal = 1
            End If
            If WaitForFinish Then
                processNew.WaitForExit()
                ' Waiting replaces the 1 with the child's exit code, so a child that exits with 0
                ' gives the same result as a start that produced no process.
                RetVal = processNew.ExitCode
            End If

            Return RetVal
        Catch ex As Exception
            Dim eMsg As String = "(MDS1026) : " + ex.Message()
            Throw New MascotException(MascotLog.eEventLevel.eError, 0, "", "", eMsg)
        End Try

    End Function


    ''' <summary>
    ''' Converts a tolerance to an absolute mass value: PPM and % scale by the mass, MMU divides by
    ''' 1000, and any other unit keeps the magnitude; the sign is always dropped.
    ''' </summary>
    Public Function _tolVal(ByRef tolerance As Single, ByRef unit As String, ByRef mass As Single)
        Try

            ' Unit matching is exact and case-sensitive, so "ppm" falls to the last branch; e.g.
            ' -10 PPM at mass 2000 gives 10*2000/1e6 = 0.02, and 0.5 % at 2000 gives 10.
            If unit = "PPM" Then
                Return Math.Abs(tolerance) * mass / 1000000.0F
            ElseIf unit = "%" Then
                Return Math.Abs(tolerance) * mass / 100.0F
            ElseIf unit = "MMU" Then
                Return Math.Abs(tolerance) / 1000.0F
            Else
                Return Math.Abs(tolerance)
            End If

        Catch ex As Exception
            Dim eMsg As String = "(MDS1055) : " + ex.Message()
            Throw New MascotException(MascotLog.eEventLevel.eError, 0, " ", " ", eMsg)
        End Try

    End Function

    ''' <summary>
    ''' Runs a command without a window and returns the captured text: stdout, stderr, or both, with
    ''' stderr appended after stdout rather than interleaved.
    ''' </summary>
    Public Function GetCommandOutput(ByVal sCommandLine As String, ByVal sArgs As String, _
                                     Optional ByVal bStdOut As Boolean = True, _
                                     Optional ByVal bStdErr As Boolean = False, _
                                     Optional ByVal bOEMConvert As Boolean = True) As String

        If Not bStdOut And Not bStdErr Then
            Throw New ApplicationException("StdOut and StdErr both false")
        End If

        Using oProcess As New Process
            Dim sResult As String = String.Empty

            Try
                Dim oStart As New ProcessStartInfo(sCommandLine)
                oStart.Arguments = sArgs
                oStart.CreateNoWindow = True
                ' Redirecting either stream requires UseShellExecute to be False.
                oStart.UseShellExecute = False
                oStart.RedirectStandardOutput = bStdOut
                oStart.RedirectStandardError = bStdErr

                oProcess.StartInfo = oStart
                oProcess.Start()

            Catch ex As Exception
                Dim eMsg As String = "(MDS1054) : " + ex.Message()
                Throw New MascotException(MascotLog.eEventLevel.eError, 0, " ", " ", eMsg)
            End Try

            Dim tErr As Threading.Tasks.Task(Of String) = Nothing
            ' Stderr is drained on a background task while stdout is read synchronously; reading
            ' one stream after the other could deadlock once the child fills the unread pipe's
            ' buffer.
            If bStdErr Then tErr = oProcess.StandardError.ReadToEndAsync()
            If bStdOut Then sResult = oProcess.StandardOutput.ReadToEnd()
            If bStdErr Then sResult = sResult & tErr.Result
            ' Both streams are read to the end before waiting; the Using block then disposes the
            ' process object.
            oProcess.WaitForExit()

            Return sResult
        End Using

    End Function


    ''' <summary>
    ''' This helper and the next two only forward to the data source, so exceptions from Update or
    ''' AddNew reach the caller unchanged.
    ''' </summary>
    Public Sub _TryToUpdate(ByVal Table As IDaemonDataSource)
        Table.Update()
    End Sub


    Public Sub _TryToUpdateRow(ByVal Table As IDaemonDataSource, ByVal Row As DaemonDataRecord)
        Table.Update(Row)
    End Sub

    Public Function _TryToAddNew(ByVal table As IDaemonDataSource, ByVal record As DaemonDataRecord) As Integer
        Return table.AddNew(record)
    End Function


    ''' <summary>
    ''' Stores Val in self and returns it, which lets an assignment sit inside an expression, e.g.
    ''' While Assign(line, reader.ReadLine()) IsNot Nothing.
    ''' </summary>
    Public Function Assign(Of T)(ByRef self As T, Val As T) As T
        self = Val
        Return Val
    End Function

    ''' <summary>
    ''' Maps a UNC path that names a disk share on this machine to the share's local folder; any
    ''' other path, or any WMI failure, returns the input unchanged.
    ''' </summary>
    Public Function GetLocalName(ByVal FolderPath As String) As String
        Dim sSubFolderPath As String


        If Left(FolderPath, 2) <> DirSepChar & DirSepChar Then Return FolderPath


        sSubFolderPath = DirSepChar & DirSepChar & Environment.MachineName
        ' The machine-name comparison ignores case; this prefix test needs no separator after the
        ' name, but the per-share test below does.
        If UCase(Left(FolderPath, Len(sSubFolderPath))) <> UCase(sSubFolderPath) Then Return FolderPath

        If Items Is Nothing Then
            ' Connects to the local root\cimv2 namespace (the dot means this computer) and lists
            ' shares of Type 0, which WMI uses for disk-drive shares.
            Dim Scope As New System.Management.ManagementScope(DirSepChar & DirSepChar & "." & DirSepChar & "root" & DirSepChar & "cimv2")
            Try
                Dim Searcher As New System.Management.ManagementObjectSearcher("select Name, Path, Type from win32_share WHERE Type='0'")
                Searcher.Scope = Scope
                Scope.Connect()
                Items = Searcher.Get
            Catch ex As Exception
                ' On failure Items stays Nothing, so the next call queries again.
                Return FolderPath
            End Try
        End If

        Try
            For Each Item As System.Management.ManagementObject In Items
                sSubFolderPath = DirSepChar & DirSepChar & Environment.MachineName & DirSepChar & Item("Name") & DirSepChar
                If UCase(Left(FolderPath, Len(sSubFolderPath))) = UCase(sSubFolderPath) Then
                    ' E.g. share data at D:\Data and input \\HOST\data\x\y: the prefix
                    ' \\HOST\data\ is 12 of 15 characters, so the last 4, \x\y, are kept, giving
                    ' D:\Data\x\y; if Path already ends in a separator, one character fewer is
                    ' kept.
                    If Right(Item("Path"), 1) <> DirSepChar Then
                        Return Item("Path") & Right(FolderPath, Len(FolderPath) - Len(sSubFolderPath) + 1)
                    End If
                    Return Item("Path") & Right(FolderPath, Len(FolderPath) - Len(sSubFolderPath))
                End If
            Next
        Catch ex As Exception
            Return FolderPath
        End Try

        Return FolderPath

    End Function


    ''' <summary>
    ''' Writes this process ID into its own MascotDaemonPid_&lt;id&gt;.lck under AppDataPath and
    ''' keeps the writer open in PidFileLock; returns False only if that file cannot be written.
    ''' </summary>
    Public Function CreatePidLockFile(ByVal pID As Integer) As Boolean

        Dim AppDataPath As String = ""
        Using PrefsFile As New PreferenceStore(PreferenceStore.eArea.eGlobal, "Preferences", False)
            Try
                AppDataPath = PrefsFile.GetValue("AppDataPath")
            Catch ex As Exception
                ' If AppDataPath cannot be read, the check is skipped and success is reported, as
                ' it is in IsMyPidLockFileUnique.
                Return True
            End Try
        End Using

        Try
            PidFileLock = New StreamWriter(IO.Path.Combine(AppDataPath, "MascotDaemonPid_" & pID.ToString & ".lck"))
            PidFileLock.WriteLine(pID.ToString)
            PidFileLock.Flush()
        Catch ex As Exception
            PidFileLock = Nothing
            Return False
        End Try

        Return True

    End Function


    ''' <summary>
    ''' Deletes every MascotDaemonPid_*.lck except this process's own and stops with False at the
    ''' first file that cannot be deleted, leaving the rest in place.
    ''' </summary>
    Public Function IsMyPidLockFileUnique(ByVal pID As Integer) As Boolean

        Dim AppDataPath As String = ""
        Using PrefsFile As New PreferenceStore(PreferenceStore.eArea.eGlobal, "Preferences", False)
            Try
                AppDataPath = PrefsFile.GetValue("AppDataPath")
            Catch ex As Exception
                Return True
            End Try
        End Using

        Dim fileName As String
        Try
            For Each fileName In Directory.GetFiles(AppDataPath, "MascotDaemonPid_*.lck")
                If fileName = IO.Path.Combine(AppDataPath, "MascotDaemonPid_" + pID.ToString + ".lck") Then
                    Continue For
                End If
                ' A file still held by another process's StreamWriter cannot be deleted, because
                ' that writer does not share delete access; such a failure makes the result False.
                File.Delete(fileName)
            Next
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Returns False when this process holds, or has just taken, the single-instance lock file for
    ''' sExe, and True when another instance holds it or the lock cannot be made.
    ''' </summary>
    Public Function NeedToExit(ByVal sExe As String, ByVal pID As Integer) As Boolean
        'Try to create lock files to ensure one copy of daemon
        'Return true if create files will failed (we need to exit)
        Dim AppDataPath As String = ""

        Using PrefsFile As New PreferenceStore(PreferenceStore.eArea.eGlobal, "Preferences", False)
            Try
                AppDataPath = PrefsFile.GetValue("AppDataPath")
            Catch ex As Exception
                Return True
            End Try
        End Using

        Dim UserLock As Object = Nothing
        Dim sFileName As String = ""

        ' For any other sExe, sFileName stays empty and the combined path is the folder itself;
        ' creating the writer then fails, so the result is True.
        Select Case sExe
            Case "MascotDaemon"
                UserLock = MascotDaemonLock
                sFileName = "MascotDaemon.lck"
            Case "MascotDaemonEngine"
                UserLock = MascotDaemonEngineLock
                sFileName = "MascotDaemonEngine.lck"
        End Select

        'daemon and engine file lock OK
        If IO.File.Exists(IO.Path.Combine(AppDataPath, sFileName)) And Not IsNothing(UserLock) Then
            ' The file exists and our own writer is stored, so this process already owns the lock
            ' and a repeated call is harmless.
            Return False
        End If

        'file doesn't exist or it's not lucked by the daemon itself
        If IO.File.Exists(IO.Path.Combine(AppDataPath, sFileName)) Then
            'For daemon and engine, the file is open once the daemon or engine starts. So if we could open the file for read
            'it means there is no another daemon/engine, we just need to delete that file, then create our lock file
            Try
                ' Reading succeeds even while another instance holds its writer, because
                ' StreamWriter shares read access; the read-write probe below is what fails in
                ' that case.
                Dim LockFile As New StreamReader(IO.Path.Combine(AppDataPath, sFileName))
                LockFile.Close()
                'The running copy also locks the first byte; the lock takes a handle open for writing
                Using LockProbe As New FileStream(IO.Path.Combine(AppDataPath, sFileName), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
                    ' This one-byte lock also fails if another process has locked the byte;
                    ' disposing the probe releases its own lock.
                    LockProbe.Lock(0, 1)
                End Using
            Catch ex As Exception
                'If we failed to open the file to read, there is another copy of daemon/engine
                Return True
            End Try
        End If

        Try
            ' Opening the writer truncates any stale file left by an exited instance before the
            ' process ID is written and flushed.
            UserLock = New StreamWriter(IO.Path.Combine(AppDataPath, sFileName))
            UserLock.WriteLine(pID.ToString)
            UserLock.Flush()
            ' The probe above collides with this byte-0 lock; the writer is kept in a module field
            ' so the lock lasts until the process ends.
            UserLock.BaseStream.Lock(0, 1)

            Select Case sExe
                Case "MascotDaemon"
                    MascotDaemonLock = UserLock
                Case "MascotDaemonEngine"
                    MascotDaemonEngineLock = UserLock
            End Select

        Catch ex As Exception
            ' UserLock is typed Object, so WriteLine, Flush and BaseStream are late-bound, and any
            ' failure among them returns True.
            Return True
        End Try

        Return False

    End Function

    ''' <summary>
    ''' The returned task completes when the process raises Exited, or is cancelled through the
    ''' token; both paths use TrySet, so whichever arrives second is ignored.
    ''' </summary>
    Public Function WaitForExitAsync(process As Process,
                                     Optional cancellationToken As Threading.CancellationToken = Nothing) _
        As Threading.Tasks.Task
        Dim tcs As New Threading.Tasks.TaskCompletionSource(Of Object)()
        ' Exited is raised only while EnableRaisingEvents is True.
        process.EnableRaisingEvents = True
        AddHandler process.Exited,
                    Sub(sender As Object, args As EventArgs)
                        tcs.TrySetResult(Nothing)
                    End Sub
        ' A default token equals CancellationToken.None and can never be cancelled, so no
        ' registration is made for it.
        If Not cancellationToken = Nothing Then
            cancellationToken.Register(
                Sub()
                    tcs.TrySetCanceled()
                End Sub)
        End If
        Return tcs.Task
    End Function

End Module


''' <summary>
''' Loads, validates and edits an XML description of data-import utilities: each utility element is
''' found by its name attribute through the ddiu prefix, children are read or changed in memory, and
''' SaveToFile writes the changes out.
''' </summary>
Public Class UtilXmlAccess

    ''' <summary>
    ''' xml and xsd are file paths; any load, schema or validation problem surfaces as this one
    ''' ApplicationException, which replaces the validation handler's own message.
    ''' </summary>
    Public Sub New(ByVal xml As String, ByVal xsd As String)
        m_UtilXmlDoc = New XmlDocument()
        m_NsMgr = New XmlNamespaceManager(m_UtilXmlDoc.NameTable)

        Try
            m_UtilXmlDoc.Load(xml)
            m_UtilXmlDoc.Schemas.Add("http://www.quasanix.com/xmlns/schema/daemon_di_utils_1", xsd)
            m_UtilXmlDoc.Validate(AddressOf ValidationEventHandler)

            ' The prefix is registered only after validation succeeds, and every query in this
            ' class relies on it through m_NsMgr.
            m_NsMgr.AddNamespace("ddiu", "http://www.quasanix.com/xmlns/schema/daemon_di_utils_1")
        Catch ex As Exception
            Throw New ApplicationException("Failed to open daemon_di_utils.xml. Data import utilities will be unavailable.")
        End Try
    End Sub

    Public Function GetNameSpace() As XmlNamespaceManager
        Return m_NsMgr
    End Function

    Public ReadOnly Property UtilityNames() As List(Of String)
        Get
            Dim res As New List(Of String)
            Dim utilnodes As XmlNodeList = m_UtilXmlDoc.SelectNodes("//ddiu:utility", m_NsMgr)
            For Each utilnode As XmlNode In utilnodes
                res.Add(utilnode.Attributes.GetNamedItem("name").Value)
            Next
            Return res
        End Get
    End Property

    Public ReadOnly Property UtilityNodeList() As XmlNodeList
        Get
            Return m_UtilXmlDoc.SelectNodes("//ddiu:utility", m_NsMgr)
        End Get
    End Property

    Public Function GetUtilityNode(ByVal name As String) As XmlNode
        ' name is placed inside single quotes in the XPath, so it must not contain an apostrophe;
        ' Nothing is returned when no utility matches.
        Return m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']", name), m_NsMgr)
    End Function

    Public Sub SetUtilityNode(ByVal name As String, ByVal NewNode As XmlNode)
        Dim OldNode As XmlNode = m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']", name), m_NsMgr)
        ' ReplaceChild needs OldNode to be a direct child of the root and NewNode to belong to
        ' this document; SetUtilityOuterXML imports its node first for that reason.
        m_UtilXmlDoc.DocumentElement.ReplaceChild(NewNode, OldNode)
    End Sub

    Public Function GetUtilityOuterXML(ByVal name As String) As String
        ' If no utility matches, reading OuterXml on Nothing throws a NullReferenceException.
        Return m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']", name), m_NsMgr).OuterXml
    End Function

    Public Sub SetUtilityOuterXML(ByVal name As String, ByVal NewXML As String)

        Dim OldNode As XmlNode = m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']", name), m_NsMgr)

        Dim TempXmlDoc As New XmlDocument
        TempXmlDoc.LoadXml(NewXML)
        Dim NewNode As XmlElement = TempXmlDoc.DocumentElement
        ' The parsed node belongs to TempXmlDoc, so a deep ImportNode copies it into this document
        ' before it can replace the old one.
        Dim NewNodeInThisDoc As XmlNode = m_UtilXmlDoc.ImportNode(NewNode, True)

        m_UtilXmlDoc.DocumentElement.ReplaceChild(NewNodeInThisDoc, OldNode)
    End Sub

    ''' <summary>
    ''' As the Default property, utils(name) reads default_exe_dir; like exe_name and description,
    ''' it returns an empty string when the element is missing, and setting a missing element does
    ''' nothing rather than creating it.
    ''' </summary>
    Default Public Property [default_exe_dir](ByVal name As String) As String
        Get
            Dim n As XmlNode = m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:default_exe_dir", name), m_NsMgr)
            If IsNothing(n) Then
                Return ""
            End If
            Return n.InnerText
        End Get
        Set(ByVal value As String)
            If Not IsNothing(m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:default_exe_dir", name), m_NsMgr)) Then
                m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:default_exe_dir", name), m_NsMgr).InnerText = value
            End If
        End Set
    End Property

    Public Property [exe_name](ByVal name As String) As String
        Get
            Dim n As XmlNode = m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:exe_name", name), m_NsMgr)
            If IsNothing(n) Then
                Return ""
            End If
            Return n.InnerText
        End Get
        Set(ByVal value As String)
            If Not IsNothing(m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:exe_name", name), m_NsMgr)) Then
                m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:exe_name", name), m_NsMgr).InnerText = value
            End If
        End Set
    End Property

    Public Property [description](ByVal name As String) As String
        Get
            Dim n As XmlNode = m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:description", name), m_NsMgr)
            If IsNothing(n) Then
                Return ""
            End If
            Return n.InnerText
        End Get
        Set(ByVal value As String)
            If Not IsNothing(m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:description", name), m_NsMgr)) Then
                m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:description", name), m_NsMgr).InnerText = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The format comes straight from output_format/format, or indirectly, when
    ''' output_format/argument names an argument whose current value is matched among that
    ''' argument's enum children.
    ''' </summary>
    Public ReadOnly Property GetFormat(ByVal name As String) As String
        Get
            Dim xpoutform As XmlNode = m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:output_format/ddiu:format", name), m_NsMgr)
            If IsNothing(xpoutform) Then
                xpoutform = m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:output_format/ddiu:argument", name), m_NsMgr)
                If IsNothing(xpoutform) Then
                    Return ""
                End If
                Dim xpargvalue As XmlNode = m_UtilXmlDoc.SelectSingleNode(String.Format("//ddiu:utility[@name='{0}']/ddiu:argument[@arg='{1}']/ddiu:value", name, xpoutform.InnerText), m_NsMgr)
                If IsNothing(xpargvalue) Then
                    Return ""
                End If
                ' E.g. output_format/argument holds X, argument X has value 2, and one enum child
                ' has value="2" and text T, so the result is T; if no child matches, the property
                ' returns Nothing, not an empty string.
                Dim xpargenums As XmlNodeList = m_UtilXmlDoc.SelectNodes(String.Format("//ddiu:utility[@name='{0}']/ddiu:argument[@arg='{1}']/ddiu:enum/*", name, xpoutform.InnerText), m_NsMgr)
                For Each xpargenum As XmlNode In xpargenums
                    If xpargenum.Attributes.GetNamedItem("value").Value = xpargvalue.InnerText Then
                        Return xpargenum.InnerText
                    End If
                Next

            Else
                Return xpoutform.InnerText
            End If

        End Get
    End Property

    ''' <summary>
    ''' Writes the in-memory document, with all setter and replace edits, to the given path; any
    ''' failure is rethrown as an ApplicationException.
    ''' </summary>
    Public Sub SaveToFile(ByVal daemon_di_utils As String)
        Try
            m_UtilXmlDoc.Save(daemon_di_utils)
        Catch ex As Exception
            Throw New ApplicationException("Unable to save daemon_di_utils.xml (configuration information for data import utilities).")
        End Try
    End Sub

    ''' <summary>
    ''' Throws on the first validation event it receives, which aborts the constructor.
    ''' </summary>
    Private Sub ValidationEventHandler(ByVal sender As Object, ByVal e As EventArgs)
        Throw New ApplicationException("Failed to validate daemon_di_utils.xml. Data import utilities will be unavailable.")
    End Sub

    ''' <summary>
    ''' Set only in the constructor and shared by every member.
    ''' </summary>
    Private m_UtilXmlDoc As XmlDocument
    Private m_NsMgr As XmlNamespaceManager
End Class
