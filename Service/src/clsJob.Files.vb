Imports System.Globalization
Imports System.IO
Imports MascotDataAccess
Imports MascotLib

Partial Friend Class clsJob

    Protected my_start_time As Date

    ''' <summary>
    ''' A new job, before Service1 fills in the task's fields: its timer ticks every TimerTick
    ''' seconds, its first pass is still to come, and it is keyed "T" &amp; TaskIndex in colJobs.
    ''' </summary>
    Public Sub New()
        FirstTime = True
        monitor_list = New Dictionary(Of String, String)
        new_file_list = New Dictionary(Of String, String)
        t_CurrentResult = New DaemonResultRow
        my_created = Now
        my_control_index = TaskIndex
        ' The search program's first argument, "?1" in the search URL and "1" on a local command
        ' line.
        helperArg = "?1"
        ReDim spoofable(0)
        StartTimer(CDbl(timer_tick_delay) * 1000)
    End Sub

    ''' <summary>
    ''' When the task starts. A timed or "after" task does nothing before it (next_class_action);
    ''' schedule_type is set before this.
    ''' </summary>
    Public Property start_time() As Date
        Get
            Return my_start_time
        End Get
        Set(ByVal Value As Date)
            my_start_time = Value
            If my_schedule_type = "timed" Or my_schedule_type = "after" Then
                next_class_action = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Whether the data "files" of this job are folders. Plain jobs search files.
    ''' </summary>
    Protected Overridable Function DataFileIsFolder() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Per-file set-up for t_CurrentFile: its local path and name, its cached peak list (so no
    ''' import runs again), the project of a Distiller sample (also after a restart mid search),
    ''' and the import flags of the previous file cleared.
    ''' </summary>
    Protected Sub PrepDataPathParams()
        my_data_path = GetLocalName(GetFieldOrDefault(t_CurrentFile.file_name, ""))
        my_data_file = Path.GetFileName(my_data_path)
        upload_content = ""
        upload_path = ""
        Dim sCached As String = GetFieldOrDefault(t_CurrentFile.peak_list, "")
        If sCached <> "" Then
            sCached = GetLocalName(sCached)
            If File.Exists(sCached) Then upload_path = sCached
        End If
        bOUTPATH = False
        bOUTFILE = False
        bOUTDIR = False
        SaveStdOut = False
        SpecialProcessing = ""
        original_path = ""
        rover_path = If(GetFieldOrDefault(t_CurrentFile.sample_number, 0) > 0, MungFilePath(my_data_path, "rov"), "")
        m_sLastSearchProgress = ""
    End Sub

    ''' <summary>
    ''' After every file of a merging batch task has been prepared: writes one MGF from their peak
    ''' lists (or the files themselves) into the task's peak list cache and adds it to the task as
    ''' a new file, so the next pass searches it once. True when the merged file was added.
    ''' </summary>
    Protected Function MergeDataFiles() As Boolean
        Dim sMerged As String = Path.Combine(my_peak_list_cache, "merged.mgf")
        Dim iMerged As Integer = 0
        Try
            Using c As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                Dim files As New DaemonFileTable(c, uID)
                files.SortString = "file_number asc"
                files.Reload()
                Using mergedWriter As New StreamWriter(sMerged, False, New System.Text.UTF8Encoding(False))
                    For Each row As DaemonFileRow In files
                        Dim sSource As String = GetLocalName(GetFieldOrDefault(row.peak_list, ""))
                        If sSource = "" OrElse Not File.Exists(sSource) Then sSource = GetLocalName(GetFieldOrDefault(row.file_name, ""))
                        If sSource = "" OrElse Not File.Exists(sSource) OrElse
                           String.Equals(Path.GetFullPath(sSource), Path.GetFullPath(sMerged), StringComparison.Ordinal) Then Continue For
                        If Path.GetExtension(sSource).ToUpperInvariant = ".DTA" Then
                            reformatDTA(sSource, mergedWriter)
                        Else
                            Dim sText As String = File.ReadAllText(sSource)
                            mergedWriter.Write(sText)
                            If Not sText.EndsWith(vbLf) Then mergedWriter.WriteLine()
                        End If
                        iMerged += 1
                    Next
                End Using
                If iMerged = 0 Then
                    g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", "No data files to merge", False)
                    Return False
                End If

                Dim mergedRow As New DaemonFileRow
                With mergedRow
                    .task_UID = uID
                    .file_name = UNCPath.GetUNCPath(sMerged).UNCName
                    .peak_list = sMerged
                    .file_size = TruncateLong(New FileInfo(sMerged).Length)
                    .next_action = Now
                End With
                If TryToAddNew(files, mergedRow) = 0 Then Return False
            End Using
        Catch ex As Exception
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", "Unable to merge data files: " & ex.Message, False)
            Return False
        End Try
        g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, " ", "Merged " & iMerged & " data files into " & sMerged, False)
        Return True
    End Function

    ''' <summary>
    ''' Writes one DTA file as MGF: each spectrum's first line "MH+ charge" becomes PEPMASS (m/z)
    ''' and CHARGE, the "m/z intensity" lines follow; spectra in one file are separated by blank
    ''' lines.
    ''' </summary>
    Protected Sub reformatDTA(ByVal dtaPath As String, ByVal writer As TextWriter)
        Const PROTON As Double = 1.007276
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim bOpen As Boolean = False
        Dim iSpectrum As Integer = 0
        For Each sRaw As String In File.ReadAllLines(dtaPath)
            Dim sLine As String = sRaw.Trim
            If sLine = "" Then
                If bOpen Then writer.WriteLine("END IONS") : bOpen = False
                Continue For
            End If
            Dim parts() As String = sLine.Split(New Char() {" "c, ChrW(9)}, StringSplitOptions.RemoveEmptyEntries)
            If Not bOpen Then
                Dim mhPlus As Double = Double.Parse(parts(0), inv)
                Dim z As Integer = If(parts.Length > 1, CInt(Double.Parse(parts(1), inv)), 1)
                If z < 1 Then z = 1
                iSpectrum += 1
                writer.WriteLine("BEGIN IONS")
                writer.WriteLine("TITLE=" & Path.GetFileName(dtaPath) & If(iSpectrum > 1, " (" & iSpectrum & ")", ""))
                writer.WriteLine("PEPMASS=" & ((mhPlus + (z - 1) * PROTON) / z).ToString("0.######", inv))
                writer.WriteLine("CHARGE=" & z & "+")
                bOpen = True
            Else
                writer.WriteLine(String.Join(" ", parts))
            End If
        Next
        If bOpen Then writer.WriteLine("END IONS")
    End Sub

End Class
