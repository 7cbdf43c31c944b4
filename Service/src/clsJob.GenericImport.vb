' Runs an external converter program that turns the job's data file into a peak list, then polls
' it until it finishes and records the result. ImportGeneric picks the output extension and FORMAT
' line from the filter's format, builds a command line from the argument nodes of the filter's XML
' description, and starts the process. When stdout is saved, GenericProcOutputHandler copies each
' stdout line into the output file. ServiceGeneric is then called repeatedly: it returns False
' while the process runs, then merges DTA files or renames wildcard-matched output, checks the
' file size and stores the peak list path in the database row. The two methods share
' m_GenericProc, m_StdOut, SaveStdOut, SpecialProcessing, original_path, the bOUT flags and
' import_filter_output_extension, so ImportGeneric must have launched the process before
' ServiceGeneric is called.
Imports System.IO
Imports System.Security.Cryptography
Imports System.ServiceProcess
Imports System.Text.RegularExpressions
Imports System.Xml
Imports MascotDataAccess
Imports MascotLib
Imports System.Text

Partial Friend Class clsJob

    ''' <summary>
    ''' Returns True only once the converter has been started and, with SaveStdOut, its stdout is
    ''' being read; each failure is logged and leaves the result False. sample_number is not read
    ''' here.
    ''' </summary>
    Public Function ImportGeneric(ByRef sample_number As Integer) As Boolean
        Console.WriteLine(Now & " " & uID & " Enter ImportGeneric")
        ' Every early Exit Function below relies on this default result.
        ImportGeneric = False
        Dim generic_args As Object
        Dim nsmgr As XmlNamespaceManager

        ' Get the format and appropriate number processing
        Select Case _
            oUtilXmlAccess.GetFormat(import_filter)
            ' The format fixes both the output extension and the FORMAT line. A mismatch with
            ' sFormatParam, compared in upper case, only logs a warning and the import goes on.
            Case "mzML"
                import_filter_output_extension = "mzml"
                sFormat = "FORMAT=mzML (.mzML)"
                If UCase(sFormatParam) <> "MZML (.MZML)" Then
                    g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Peak list format in search parameters appears to be incorrect", t_CurrentResult)
                End If
            Case "mzData"
                import_filter_output_extension = "xml"
                sFormat = "FORMAT=mzData (.XML)"
                If UCase(sFormatParam) <> "MZDATA (.XML)" Then
                    g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Peak list format in search parameters appears to be incorrect", t_CurrentResult)
                End If
            Case "DTA"
                import_filter_output_extension = "dta"
                sFormat = "FORMAT=Sequest (.DTA)"
                If UCase(sFormatParam) <> "SEQUEST (.DTA)" Then
                    g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Peak list format in search parameters appears to be incorrect", t_CurrentResult)
                End If
            Case "PKL"
                import_filter_output_extension = "pkl"
                sFormat = "FORMAT=Micromass (.PKL)"
                If UCase(sFormatParam) <> "MICROMASS (.PKL)" Then
                    g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Peak list format in search parameters appears to be incorrect", t_CurrentResult)
                End If
            ' Any format not listed above falls back to generic MGF output.
            Case Else
                import_filter_output_extension = "mgf"
                sFormat = "FORMAT=Mascot generic"
                If UCase(sFormatParam) <> "MASCOT GENERIC" Then
                    g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Peak list format in search parameters appears to be incorrect", t_CurrentResult)
                End If
            End Select

        generic_args = oUtilXmlAccess.GetUtilityNode(import_filter)
        nsmgr = oUtilXmlAccess.GetNameSpace()
        Dim argstring As New StringBuilder
        Dim sType As String

        ' Child nodes are handled by element name, and names outside the four cases are ignored;
        ' arguments are appended in document order, so the command line keeps the order of the
        ' XML.
        For Each argument As XmlNode In generic_args
            Select Case argument.Name

                Case "ddiu:argument"
                    sType = argument.SelectSingleNode("ddiu:type", nsmgr).InnerText
                    Select Case sType
                        ' Plain values go in as written; file values are wrapped in quotes so a
                        ' path with spaces stays one argument.
                        Case "integer", "float", "string", "combo"
                            argstring.Append(GenericArgString(argument, argument.SelectSingleNode("ddiu:value", nsmgr).InnerText))
                        Case "file"  ' add quotes
                            argstring.Append(GenericArgString(argument, """" & argument.SelectSingleNode("ddiu:value", nsmgr).InnerText & """"))
                        Case "checkbox"
                            ' A checkbox adds its switch, with an empty value, only when its value
                            ' is exactly the lower-case text "true".
                            If argument.SelectSingleNode("ddiu:value", nsmgr).InnerText = "true" Then argstring.Append(GenericArgString(argument, ""))
                        ' Upper-case types are placeholders filled from this job's data path; e.g.
                        ' my_data_path C:\data\run1.raw gives INFILE "run1.raw" and INDIR
                        ' "C:\data".
                        Case "INPATH"
                            argstring.Append(GenericArgString(argument, """" & my_data_path & """"))
                        Case "INFILE"
                            argstring.Append(GenericArgString(argument, """" & Path.GetFilename(my_data_path) & """"))
                        Case "INDIR"
                            argstring.Append(GenericArgString(argument, """" & Path.GetDirectoryName(my_data_path) & """"))
                        ' The flag set in each branch records which output placeholder the
                        ' converter received; ServiceGeneric reads these flags to decide whether
                        ' to rename the output.
                        Case "OUTPATH", "OUTFILE", "OUTDIR"
                            Select Case sType
                                Case "OUTPATH"
                                    argstring.Append(GenericArgString(argument, """" & MungFilePath(my_data_path, import_filter_output_extension) & """"))
                                    bOUTPATH = True
                                Case "OUTFILE"
                                    argstring.Append(GenericArgString(argument, """" & Path.GetFilename(MungFilePath(my_data_path, import_filter_output_extension)) & """"))
                                    bOUTFILE = True
                                Case "OUTDIR"
                                    ' OUTDIR, ERRDIR and LOGDIR all name the peak list cache
                                    ' directory, not the data file's directory.
                                    argstring.Append(GenericArgString(argument, """" & my_peak_list_cache & """"))
                                    bOUTDIR = True
                            End Select
                        ' Error and log paths come from the same MungFilePath call as the output
                        ' path, with the fixed extensions err and log.
                        Case "ERRPATH"
                            argstring.Append(GenericArgString(argument, """" & MungFilePath(my_data_path, "err") & """"))
                        Case "ERRFILE"
                            argstring.Append(GenericArgString(argument, """" & Path.GetFilename(MungFilePath(my_data_path, "err")) & """"))
                        Case "ERRDIR"
                            argstring.Append(GenericArgString(argument, """" & my_peak_list_cache & """"))
                        Case "LOGPATH"
                            argstring.Append(GenericArgString(argument, """" & MungFilePath(my_data_path, "log") & """"))
                        Case "LOGFILE"
                            argstring.Append(GenericArgString(argument, """" & Path.GetFilename(MungFilePath(my_data_path, "log")) & """"))
                        Case "LOGDIR"
                            argstring.Append(GenericArgString(argument, """" & my_peak_list_cache & """"))
                    End Select

                Case "ddiu:description"
                    ' An empty description falls back to the filter name, so log messages still
                    ' name the converter.
                    import_filter_description = argument.InnerText
                    If import_filter_description = "" Then
                        import_filter_description = import_filter
                    End If

                Case "ddiu:save_stdout"
                    ' SaveStdOut later decides whether stdout is redirected into the output file.
                    SaveStdOut = argument.InnerText

                Case "ddiu:special_processing"
                    ' Only "MergeDTA" and "RenameOutput" are acted on later; original_path holds
                    ' the pattern that RenameOutput searches for and changes only when the
                    ' attribute is present.
                    SpecialProcessing = argument.InnerText
                    If argument.Attributes("original_path") IsNot Nothing Then
                        original_path = argument.Attributes.GetNamedItem("original_path").Value
                    End If
            End Select

        Next

        ' An existing file only raises a warning; with SaveStdOut it is truncated when the writer
        ' opens it below.
        If File.Exists(MungFilePath(my_data_path, import_filter_output_extension)) Then
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Output file already exists (" & MungFilePath(my_data_path, import_filter_output_extension) & ") and will be over-written", t_CurrentResult)
        End If

        Try
            ' Stale DTA files are removed first so that the merge after exit picks up only this
            ' run's files; Kill raises when nothing matches, and that error is ignored.
            If SpecialProcessing = "MergeDTA" Then
                Try
                    Kill(Path.Combine(my_peak_list_cache, "*.DTA"))
                Catch ex As Exception
                    'distinct system calls required to use wildcards
                End Try
            End If

            Dim my_arg_string As String = argstring.ToString
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Begin " & import_filter_description & " processing", t_CurrentResult)
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Command line: " & import_filter_path & my_arg_string, t_CurrentResult)
            ' The executable path goes in unquoted: the process start quotes a path with spaces
            ' itself, and Mono finds no program at a quoted path.
            Dim myProcessInfo As New ProcessStartInfo(import_filter_path)

            ' UseShellExecute must be False for stdout to be redirected below.
            myProcessInfo.CreateNoWindow = True
            myProcessInfo.WindowStyle = ProcessWindowStyle.Hidden
            myProcessInfo.UseShellExecute = False
            m_GenericProc = New Process

            ' Arguments stays unset when no argument node produced any text.
            If Not String.IsNullOrEmpty(my_arg_string) Then
                myProcessInfo.Arguments = my_arg_string
            End If

            If SaveStdOut Then
                myProcessInfo.UseShellExecute = False
                myProcessInfo.RedirectStandardOutput = True
            End If

            Try
                m_GenericProc.StartInfo = myProcessInfo
                ' A start failure, such as a missing executable, is logged as MDS1103 and the
                ' function returns False.
                m_GenericProc.Start()
            Catch ex As Exception
                g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1103) Failed to execute " & import_filter_description & ": " & ex.Message, t_CurrentResult)
                Exit Function
            End Try

            If SaveStdOut Then
                ' The handler is attached before BeginOutputReadLine, because asynchronous reading
                ' starts only there, so no line is missed.
                AddHandler m_GenericProc.OutputDataReceived, AddressOf GenericProcOutputHandler
            End If

            Try
                ' Reading Id throws when no process is associated with the object, which is
                ' treated as a failed launch.
                Dim launchedPid As Integer = m_GenericProc.Id
            Catch ex As Exception
                g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1104) Failed to launch " & import_filter_description, t_CurrentResult)
                Exit Function
            End Try

            If SaveStdOut Then
                ' The writer must exist before reading starts because the handler writes to
                ' m_StdOut; the converter's stdout becomes the peak list file itself.
                m_StdOut = New StreamWriter(MungFilePath(my_data_path, import_filter_output_extension), False, System.Text.Encoding.UTF8)
                m_GenericProc.BeginOutputReadLine()
            End If

            ' ServiceGeneric clears this flag once the process has been handled or the import is
            ' paused.
            my_job_import_generic = True
            ImportGeneric = True

        Catch ex As Exception
            ' Errors here are logged as MDS1037 and the result stays False, even if the process
            ' has already started.
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1037) " & ex.Message, t_CurrentResult)
        End Try

    End Function

    Protected Sub GenericProcOutputHandler(ByVal sendingProcess As Object, ByVal outLine As System.Diagnostics.DataReceivedEventArgs)
        ' A Nothing value marks the end of the stream, so only real lines are written.
        If outLine.Data IsNot Nothing Then m_StdOut.WriteLine(outLine.Data)
    End Sub

    ''' <summary>
    ''' Returns False while the converter runs, after a pause, or when no usable output was
    ''' recorded; it returns True only once a peak list larger than 3 bytes is stored in the row.
    ''' </summary>
    Public Function ServiceGeneric() As Boolean
        Console.WriteLine(Now & " " & uID & " Enter ServiceGeneric")

        ' A pause request is checked before the process state and is reset here, so it takes
        ' effect once and ends this import.
        If PleasePause Then
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "Import abandoned", t_CurrentResult)
            PleasePause = False
            PauseTask()
            my_job_import_generic = False
            ServiceGeneric = False
            Exit Function
        End If

        ' While the process is still running, return at once; the next call checks again.
        If m_GenericProc.HasExited = False Then
            ServiceGeneric = False
            Exit Function
        End If
        ' Once the process has exited, this waits for the last stdout callbacks to be handled.
        m_GenericProc.WaitForExit()

        my_job_import_generic = False

        ' An empty upload_path marks failure below; it is set only when a valid output file is
        ' recorded.
        upload_path = ""

        ' Only exit code 0 counts as success; any other code is logged as a crash.
        If m_GenericProc.ExitCode = 0 Then

            ' If a directory of DTAs has been produced then merge these into an MGF
            If SpecialProcessing = "MergeDTA" Then
                ' Each DTA in the cache is written through reformatDTA, in Dir order, into one MGF
                ' named after the data file; the DTAs are then deleted.
                Using mgfWriter As TextWriter = New StreamWriter(MungFilePath(my_data_path, "mgf"), False, System.Text.Encoding.UTF8)
                    ' Dir with a pattern starts the listing, Dir() with no argument continues it,
                    ' and "" ends it.
                    Dim dtaName As String = Dir(Path.Combine(my_peak_list_cache, "*.DTA"), vbReadOnly)
                    Do While dtaName <> ""
                        reformatDTA(Path.Combine(my_peak_list_cache, dtaName), mgfWriter)
                        dtaName = Dir()
                    Loop
                End Using
                Try
                    Kill(Path.Combine(my_peak_list_cache, "*.DTA"))
                Catch ex As Exception
                    'distinct system calls required to use wildcards
                End Try

            ElseIf SpecialProcessing = "RenameOutput" AndAlso Not bOUTPATH AndAlso (Not bOUTDIR Or Not bOUTFILE) Then

                ' substitute path tokens in the path
                Dim pathMatch As String = original_path.Replace("|FILEPATH|", Path.GetDirectoryName(my_data_path)). _
                    Replace("|FILENAME|", Path.GetFileNameWithoutExtension(my_data_path)). _
                    Replace(".|EXTENSION|", Path.GetExtension(my_data_path))

                ' Renaming runs only when the converter received no OUTPATH and not both OUTDIR
                ' and OUTFILE. The tokens are filled from the data path; e.g. C:\data\run1.raw
                ' with pattern |FILEPATH|\|FILENAME|*.|EXTENSION| gives C:\data\run1*.raw. With
                ' OUTDIR, a relative pattern is taken from the cache directory.
                If bOUTDIR Then
                    pathMatch = Path.Combine(my_peak_list_cache, pathMatch)
                End If

                ' pathMatch is now a match path with wildcards

                Dim pathFileMatches() As String
                ' Wildcards work only in the file name part; the directory part must exist as
                ' written.
                pathFileMatches = System.IO.Directory.GetFiles(Path.GetDirectoryName(pathMatch), Path.GetFileName(pathMatch))

                ' Exactly one match is required; none or several are logged as errors and no
                ' rename takes place.
                If pathFileMatches.Length = 0 Then
                    g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1190) No peak list found at " & pathMatch, t_CurrentResult)
                ElseIf pathFileMatches.Length > 1 Then
                    g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1193) Wild card path matches multiple files: " & pathMatch, t_CurrentResult)
                Else
                    pathMatch = pathFileMatches(0)

                    'If we have found a match then rename it to the original output name and location
                    If File.Exists(pathMatch) Then
                        Try
                            'File.Move will fail if the destination file exists, so an earlier run's output is deleted first
                            File.Delete(MungFilePath(my_data_path, import_filter_output_extension))
                            File.Move(pathMatch, MungFilePath(my_data_path, import_filter_output_extension))
                            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Moved peak list from " & pathMatch & " to " & MungFilePath(my_data_path, import_filter_output_extension), t_CurrentResult)
                        Catch ex As Exception
                            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1191) Unable to move peak list " & pathMatch & ": " & ex.Message, t_CurrentResult)
                        End Try
                    Else
                        g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1190) No peak list found at " & pathMatch, t_CurrentResult)
                    End If
                End If
            End If

            If SaveStdOut Then
                ' The writer is closed only after WaitForExit, so every stdout line is on disk
                ' before the size check below.
                m_StdOut.Flush()
                m_StdOut.Close()
                m_StdOut = Nothing
            End If

            If File.Exists(MungFilePath(my_data_path, import_filter_output_extension)) Then
                Dim oFileInfo As New FileInfo(MungFilePath(my_data_path, import_filter_output_extension))
                ' Files of 3 bytes or fewer count as empty; e.g. a 3-byte file is rejected with
                ' MDS1163.
                If oFileInfo.Length > 3 Then
                    upload_path = MungFilePath(my_data_path, import_filter_output_extension)
                    t_CurrentFile.peak_list = upload_path
                    Using oCn As MascotDBConnection = New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                        ' If the row update fails, the import is abandoned and AbandonGeneric's
                        ' result is returned.
                        If Not TryToUpdateRow(New DaemonFileTable(oCn, uID), t_CurrentFile) Then
                            ServiceGeneric = AbandonGeneric()
                            Exit Function
                        End If
                    End Using
                Else
                    g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1163) Zero length output from " & import_filter_description, t_CurrentResult)
                End If
            Else
                g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1164) No output from " & import_filter_description, t_CurrentResult)
            End If
        Else
            ' The writer is also closed on failure, so the output file is not left open.
            If SaveStdOut Then m_StdOut.Close()
            g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, my_data_file, "(MDS1165) " & import_filter_description & " exited without error message, presume crashed", t_CurrentResult)
        End If

        If upload_path = "" Then
            ' On failure the row gets dtYearZero as next_action before it is written back.
            t_CurrentFile.next_action = dtYearZero
            Using oCn As MascotDBConnection = New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                If Not TryToUpdateRow(New DaemonFileTable(oCn, uID), t_CurrentFile) Then
                    ServiceGeneric = AbandonGeneric()
                    Exit Function
                End If
            End Using

            ' no_data_delay is in seconds and is converted to days for the OLE date; e.g. 300 s
            ' gives 300/3600/24 ≈ 0.00347 days, so the next action comes five minutes later.
            next_class_action = DateTime.FromOADate(Now().ToOADate() + (no_data_delay / 3600 / 24))
            Return False
        End If

        g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "End processing with " & import_filter_description, t_CurrentResult)
        ' True only after the output has been checked and its path saved to the row.
        ServiceGeneric = True
    End Function


End Class
