Imports System.IO
Imports MascotDataAccess
Imports MascotLib
Imports quasanix.mascot_daemon

''' <summary>
''' The job Service1 creates for every task when the Distiller host is available. It is a clsJob
''' whose Distiller hooks (clsJob.DistillerHooks.vb: InitialiseDistiller, CreateNewDistillerEntries,
''' ImportDistiller, ServiceDistiller, UpdateDistillerSearchStatus, DistillerQuantitateInit,
''' DistillerQuantitateService, DestroyDistillerObjects) are overridden here; a task without the
''' Distiller import filter runs exactly as under clsJob.
''' A raw data file is imported one sample at a time: each sample has its own file row
''' (sample_number), its own project (rover_path, MungFilePath(…, "rov")) and its own peak list
''' (MungFilePath(…, "mgf")), made by the host program through its API (mdroapi.Project) and then
''' searched like any peak list. The search status is recorded in the sample's project, and after
''' the search the project is quantitated (DistillerRunner.RunQuantitation) when the parameter set
''' asks for QUANTITATION.
''' The range of queries to quantitate ("first" or "first-last"; none is all) is the task's
''' QuantRange, the twelfth comma-separated field of filter_options (GUIHelper.GetTaskQuantRange).
''' </summary>
Friend Class clsDistillerJob
    Inherits clsJob

    ''' <summary>The project of the sample whose peak list is being made.</summary>
    Private m_Project As mdroapi.Project
    ''' <summary>The quantitation after the search, polled by DistillerQuantitateService.</summary>
    Private m_QuantRunner As DistillerRunner
    Private m_QuantTask As System.Threading.Tasks.Task(Of Boolean?)
    Private m_QuantProgress As String = ""

    Private ReadOnly Property DistillerExecutable() As String
        Get
            Return Path.Combine(If(myDistillerPath, ""), "MascotDistiller.exe")
        End Get
    End Property

    ''' <summary>Whether the monitored "files" are folders: so for a raw data format kept in a folder.</summary>
    Protected Overrides Function DataFileIsFolder() As Boolean
        If import_filter <> TaskLabelDistiller Then Return MyBase.DataFileIsFolder()
        Return DistillerHelpers.IsFormatFolder(myDistillerPath, mdroapi.MDROHelpers.FormatOfName(monitor_filename))
    End Function

    ''' <summary>
    ''' Runs on every pass for the file, before anything is imported: the host must be there. It
    ''' starts a fresh search status for the sample. False pauses the task.
    ''' </summary>
    Protected Overrides Function InitialiseDistiller() As Boolean
        If Not DistillerAvailable OrElse Not File.Exists(DistillerExecutable) Then
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "Mascot Distiller program not found at " & DistillerExecutable, t_CurrentResult)
            Return False
        End If
        StatusInfo = New DISTILLER_STATUS_INFO
        Return True
    End Function

    ''' <summary>
    ''' Reads the raw data file's samples. The current row is sample 1; each further sample gets a
    ''' row of its own, searched after it. 0 (nothing to import) when the file has no sample or
    ''' cannot be read.
    ''' </summary>
    Protected Overrides Function CreateNewDistillerEntries() As Integer
        Dim iSamples As Integer
        Try
            Using oProject As New mdroapi.Project
                oProject.OpenDataFile(my_data_path)
                iSamples = oProject.SampleCount
            End Using
        Catch ex As Exception
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "Mascot Distiller cannot read the data file: " & ex.Message, t_CurrentResult)
            Return 0
        End Try
        If iSamples = 0 Then
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "No samples in the data file", t_CurrentResult)
            Return 0
        End If
        If iSamples > 1 Then
            Using c As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                Dim oFiles As New DaemonFileTable(c, uID)
                For i As Integer = 2 To iSamples
                    Dim row As New DaemonFileRow
                    With row
                        .task_UID = uID
                        .file_name = t_CurrentFile.file_name
                        .file_size = t_CurrentFile.file_size
                        .file_comment = t_CurrentFile.file_comment
                        .sample_number = i
                        .next_action = Now
                    End With
                    If TryToAddNew(oFiles, row) = 0 Then
                        g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "Unable to add sample " & i & " to the files table", t_CurrentResult)
                    End If
                Next
            End Using
            g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, iSamples & " samples in the data file, each searched on its own", t_CurrentResult)
        End If
        Return 1
    End Function

    ''' <summary>
    ''' Makes the sample's project and starts the host program on its peak list, into the task's
    ''' peak list cache. True (the pass ends here; ServiceDistiller polls) once it runs.
    ''' </summary>
    Protected Overrides Function ImportDistiller(ByRef sample_number As Integer) As Boolean
        Dim sPeakList As String = MungFilePath(my_data_path, "mgf")
        rover_path = MungFilePath(my_data_path, "rov")
        DestroyDistillerObjects()
        Try
            m_Project = New mdroapi.Project
            m_Project.ApplicationPath = myDistillerPath
            m_Project.OpenDataFile(my_data_path)
            m_Project.SaveAs(rover_path, sample_number, mdroProjectFlagOverwrite)
            If File.Exists(sPeakList) Then
                g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Output file already exists (" & sPeakList & ") and will be over-written", t_CurrentResult)
            End If
            g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Begin Mascot Distiller processing of sample " & sample_number, t_CurrentResult)
            m_Project.StartProcessing(sPeakList, mdroPeakListFormatMGF)
        Catch ex As Exception
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "Unable to start Mascot Distiller processing: " & ex.Message, t_CurrentResult)
            Return False
        End Try
        my_job_processing = True
        Return True
    End Function

    ''' <summary>
    ''' Polled while the peak list is made. False while it runs, after a pause and on failure
    ''' (the file is then set aside, as ServiceGeneric does); True once the peak list is recorded on
    ''' the file row and is to be searched.
    ''' </summary>
    Protected Overrides Function ServiceDistiller() As Boolean
        If PleasePause Then
            g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Import abandoned", t_CurrentResult)
            DestroyDistillerObjects()
            PleasePause = False
            PauseTask()
            my_job_processing = False
            Return False
        End If

        Dim iStatus As Integer = mdroProcessingStatusUnknown
        Dim sError As String = ""
        Try
            iStatus = m_Project.ProcessingStatus
            If iStatus = mdroProcessingStatusInProgress Then Return False
            sError = m_Project.ProcessingError
        Catch ex As Exception
            sError = ex.Message
        End Try
        DestroyDistillerObjects()
        my_job_processing = False
        upload_path = ""

        Dim sPeakList As String = MungFilePath(my_data_path, "mgf")
        If iStatus <> mdroProcessingStatusCompleted Then
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "Mascot Distiller processing failed: " & sError, t_CurrentResult)
        ElseIf Not File.Exists(sPeakList) OrElse New FileInfo(sPeakList).Length <= 3 Then
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "No peak list from Mascot Distiller", t_CurrentResult)
        Else
            upload_path = sPeakList
            sFormat = "FORMAT=Mascot generic"
            If UCase(sFormatParam) <> "MASCOT GENERIC" Then
                g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Peak list format in search parameters appears to be incorrect", t_CurrentResult)
            End If
            t_CurrentFile.peak_list = upload_path
        End If
        If upload_path = "" Then t_CurrentFile.next_action = dtYearZero

        Using c As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
            If Not TryToUpdateRow(New DaemonFileTable(c, uID), t_CurrentFile) Then
                g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Pausing data import task because of a task database problem", t_CurrentResult)
                PleasePause = False
                PauseTask()
                Return False
            End If
        End Using
        If upload_path = "" Then
            next_class_action = DateTime.FromOADate(Now.ToOADate + no_data_delay / 3600 / 24)
            Return False
        End If
        g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "End processing with Mascot Distiller", t_CurrentResult)
        Return True
    End Function

    ''' <summary>Releases the project of the peak list being made (stopping the host program if it still runs). Never throws.</summary>
    Protected Overrides Sub DestroyDistillerObjects()
        Try
            If m_Project IsNot Nothing Then m_Project.Close()
        Catch ex As Exception
            g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Closing the Mascot Distiller project: " & ex.Message, False)
        Finally
            m_Project = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Records the search status in the project of the current sample. A field left empty keeps
    ''' the value the project holds (after a restart only the task id is known). False, logged,
    ''' when the project cannot be written.
    ''' </summary>
    Protected Overrides Function UpdateDistillerSearchStatus(ByRef Status As modGlobal.DISTILLER_STATUS_INFO) As Boolean
        Try
            Using oProject As New mdroapi.Project
                oProject.Open(rover_path, 0)
                Dim old As Dictionary(Of String, String) = ParseKeyValueLines(oProject.ReadStream(mdroProjectStmSearchStatus))
                Dim entry = Function(sKey As String, sValue As String) sKey & "=" & If(String.IsNullOrEmpty(sValue) AndAlso old.ContainsKey(sKey), old(sKey), sValue)
                oProject.WriteStream(mdroProjectStmSearchStatus, String.Join(vbLf, {
                    entry("TaskId", Status.TaskId), entry("Title", Status.Title), entry("Server", Status.Server),
                    entry("ResultsFile", Status.ResultsFile), entry("SubmittedAt", Status.SubmittedAt),
                    entry("StatusMsg", Status.StatusMsg), "ErrorCode=" & Status.ErrorCode}))
            End Using
        Catch ex As Exception
            g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Unable to record the search status in " & rover_path & ": " & ex.Message, t_CurrentResult)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' After the search: starts quantitating the sample's project with the host program and
    ''' returns; DistillerQuantitateService polls it. False, logged, when it cannot start.
    ''' </summary>
    Protected Overrides Function DistillerQuantitateInit() As Boolean
        Dim sProject As String = MungFilePath(my_data_path, "rov")
        If Not File.Exists(sProject) OrElse Not File.Exists(DistillerExecutable) Then
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "No Mascot Distiller project or program to quantitate " & sProject, t_CurrentResult)
            Return False
        End If
        m_QuantProgress = ""
        m_QuantRunner = New DistillerRunner(myDistillerPath)
        m_QuantRunner.AddProgressEventHandler(AddressOf QuantitationProgress)
        g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Begin quantitation (" & quant_method & ") of " & sProject, t_CurrentResult)
        m_QuantTask = m_QuantRunner.RunQuantitation(sProject, System.Threading.CancellationToken.None, GUIHelper.GetTaskQuantRange(uID, strADOConnect, iOdbcDbEngine).Trim)
        my_job_quanting = True
        Return True
    End Function

    ''' <summary>
    ''' Polled while quantitating: nothing until it has ended, then its outcome is logged, the job
    ''' goes on, and a pause asked for meanwhile is honoured. True when it succeeded.
    ''' </summary>
    Protected Overrides Function DistillerQuantitateService() As Boolean
        If m_QuantTask IsNot Nothing AndAlso Not m_QuantTask.IsCompleted Then Return False
        Dim bOK As Boolean = False
        Try
            Dim result As Boolean? = m_QuantTask.Result
            If result.HasValue AndAlso result.Value Then
                g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Quantitation complete", t_CurrentResult)
                bOK = True
            Else
                g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "Quantitation failed: " & m_QuantRunner.LastErrorStr, t_CurrentResult)
            End If
        Catch ex As Exception
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "Quantitation failed: " & ex.GetBaseException.Message, t_CurrentResult)
        End Try
        If m_QuantRunner IsNot Nothing Then m_QuantRunner.Dispose()
        m_QuantRunner = Nothing
        m_QuantTask = Nothing
        my_job_quanting = False
        If PleasePause Then
            PleasePause = False
            PauseTask()
        End If
        Return bOK
    End Function

    ''' <summary>The host program's progress lines, logged as they change.</summary>
    Private Sub QuantitationProgress(ByVal sender As Object, ByVal e As DistillerProgressEventArgs)
        Dim progressLine As String = "Quantitation:" & e.ProgressMessage
        If e.PercentageCompleted.HasValue Then progressLine &= " " & e.PercentageCompleted.Value & "%"
        If progressLine = m_QuantProgress Then Exit Sub
        m_QuantProgress = progressLine
        g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, progressLine, False)
    End Sub

End Class
