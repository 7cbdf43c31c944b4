' Writes and reads a comma-separated event log file under the AppDataPath preference, and can copy
' each event to the Windows event log and a database event table. Open records the mode in
' m_AccessType, and every read or write member checks that mode before acting. Reading members
' also open the file on demand if no reader exists yet. All AddEvent overloads end in the
' six-argument AddEvent, which cleans the text, appends one line, then optionally posts to the
' Windows log and the table. Close and Dispose release the writer, the reader and the stream.
Option Strict On
Option Explicit On

Imports System.Diagnostics
Imports System.IO
Imports System.Text
Imports MascotDataAccess

Public Class MascotLog
	Implements System.IDisposable

    ''' <summary>
    ''' Writer set only by OpenForWriting. While it is Nothing, AddEvent skips the file line but
    ''' still does the Windows log and table steps.
    ''' </summary>
    Private m_twLogFile As TextWriter = Nothing
	Private m_fsLogFile As FileStream = Nothing
	''' <summary>
	''' Reader over m_fsLogFile. It stays Nothing when the file is missing or fails to open, which
	''' EndOfStream and ReadLine treat as an empty log.
	''' </summary>
	Private m_srEventLog As StreamReader = Nothing
	Private m_Log2Table As Boolean = False
	''' <summary>
	''' Connection settings for MascotDBConnection. Only the three-argument constructor sets them,
	''' yet both the table insert and the result-row update use them.
	''' </summary>
	Private m_strADOConnect As String
	Private m_iOdbcDbEngine As Integer
	''' <summary>
	''' The ReadWrite default passes neither the read check nor the write check, so Open must set
	''' Read or Write before anything else.
	''' </summary>
	Private m_AccessType As FileAccess = FileAccess.ReadWrite

    Public ReadOnly Property EndOfStream() As Boolean
		Get
			If m_AccessType <> FileAccess.Read Then
                Throw New ApplicationException("MascotLog not opened in read mode")
            End If
            ' Opens on demand, so a reader used without Open(Read), or after Close, starts again
            ' from the tail of the file.
            If m_srEventLog Is Nothing Then
                OpenForReading()
            End If
            If m_srEventLog IsNot Nothing Then
                Return m_srEventLog.EndOfStream
            Else
                ' Reporting end of stream when there is no reader lets a read loop stop at once
                ' instead of failing.
                Return True
            End If
		End Get
	End Property

    ''' <summary>
    ''' Mapped to "Event", "Warning" or "Error" in the file and table, and to the matching
    ''' EventLogEntryType for the Windows log.
    ''' </summary>
    Public Enum eEventLevel
        eInformation
        eWarning
        eError
    End Enum

    ''' <summary>
    ''' The plain and simple constructor
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' A constructor that allows only the .Log2Table property to be set.
    ''' </summary>
    ''' <param name="Log2Table"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Log2Table As Boolean)
        m_Log2Table = Log2Table
    End Sub

    ''' <summary>
    ''' The full-blown constructor that forces you to set 
    ''' all of the class members.
    ''' </summary>
    ''' <param name="Log2Table"></param>
    ''' <param name="strADOConnect"></param>
    ''' <param name="iOdbcDbEngine"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Log2Table As Boolean, ByVal strADOConnect As String, ByVal iOdbcDbEngine As Integer)
        m_Log2Table = Log2Table
        m_strADOConnect = strADOConnect
        m_iOdbcDbEngine = iOdbcDbEngine
    End Sub

    ''' <summary>
    ''' m_AccessType is assigned before the check. A rejected value such as ReadWrite therefore
    ''' still leaves the object refusing both reads and writes.
    ''' </summary>
    Public Sub Open(ByVal AccessType As FileAccess)
        m_AccessType = AccessType
        Select Case AccessType
            Case FileAccess.Read
                OpenForReading()
            Case FileAccess.Write
                OpenForWriting()
            Case Else
                Throw New ApplicationException("Invalid FileAccess type for MascotLog")
        End Select
    End Sub

    ''' <summary>
    ''' Each Finally clears its field even if Close throws, so a repeated Close or Dispose skips it.
    ''' m_AccessType is left as it was.
    ''' </summary>
    Public Sub Close()
        If Not m_twLogFile Is Nothing Then
            Try
                m_twLogFile.Close()
            Finally
                m_twLogFile = Nothing
            End Try
        End If
        If Not m_srEventLog Is Nothing Then
            Try
                m_srEventLog.Close()
            Finally
                m_srEventLog = Nothing
            End Try
        End If
        If Not m_fsLogFile Is Nothing Then
            Try
                m_fsLogFile.Close()
            Finally
                m_fsLogFile = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Because sDataFile is ByRef, the comma replacement below also changes the caller's variable.
    ''' </summary>
    Public Sub AddEvent(ByRef Category As eEventLevel, _
                        ByRef iTask As Integer, _
                        ByRef sTaskLabel As String, _
                        ByRef sDataFile As String, _
                        ByVal sMessage As String, _
                        Optional ByVal bWindowsEventLog As Boolean = False)

        If m_AccessType <> FileAccess.Write Then
            Throw New ApplicationException("MascotLog not opened in write mode")
        End If
        Dim sEventType As String = ""
		' A task number of 0 is written as a single space rather than "0".
		Dim sTaskID As String = CStr(IIf(iTask = 0, " ", iTask.ToString()))

        'REPLACE ANY NULL IN THE MESSAGE WITH A SPACE
        If Not IsNothing(sMessage) AndAlso sMessage.Length > 0 Then
            ' Null, LF and CR all become spaces, so one event stays on one physical line. For
            ' example, "a" & vbCrLf & "b" becomes "a  b".
            Dim sb As StringBuilder = New StringBuilder(sMessage)
            sb.Replace(vbNullChar, " ")
            sb.Replace(vbLf, " ")
            sb.Replace(vbCr, " ")
            sMessage = sb.ToString()
        End If

        If Not IsNothing(sDataFile) AndAlso sDataFile.Length > 0 Then
            ' Commas are stripped from the data file so it stays one column. The message is the
            ' last field, so any commas it keeps fall after every other column.
            sDataFile = sDataFile.Replace(",", " ")
        End If

        Select Case Category
            Case eEventLevel.eError
                sEventType = "Error"
            Case eEventLevel.eInformation
                sEventType = "Event"
            Case eEventLevel.eWarning
                sEventType = "Warning"
        End Select
  
        ' One event at a time: the file lines stay whole and MAX+1 event numbers never clash.
        SyncLock GetType(MascotLog)
        If Not m_twLogFile Is Nothing Then
            ' Columns are type, time, date, task id, label, data file, message. Time and date use
            ' the current culture's format.
            m_twLogFile.WriteLine(sEventType & _
                                  "," & CStr(TimeOfDay) & _
                                  "," & CStr(Today) & _
                                  "," & sTaskID & _
                                  "," & sTaskLabel & _
                                  "," & sDataFile & _
                                  "," & sMessage)
            ' Flushing each line lets a reader that opened the file with FileShare.ReadWrite see
            ' the event straight away.
            m_twLogFile.Flush()
        End If

        If bWindowsEventLog Then

            Dim eventType As EventLogEntryType = EventLogEntryType.Information
            Select Case Category
                Case eEventLevel.eInformation
                    eventType = EventLogEntryType.Information
                Case eEventLevel.eWarning
                    eventType = EventLogEntryType.Warning
                Case eEventLevel.eError
                    eventType = EventLogEntryType.Error
            End Select

            'If write to Windows event log fails (because we don't have administrative permissions)
            '   - just carry on.
            'http://support.microsoft.com/default.aspx?scid=KB;EN-US;q304091&ID=KB;EN-US;Q304091&
            CreateWindowsEventLogEntry(sMessage, eventType)

        End If

        ' A new connection is opened for each event and disposed by the Using block.
        If m_Log2Table Then
            Using CNN As New MascotDBConnection(m_strADOConnect, m_iOdbcDbEngine)
                Dim DET As DaemonEventTable = New DaemonEventTable(CNN)
                Dim DER As DaemonEventRow = New DaemonEventRow()

                With DER
                    .user_name = System.Environment.UserName
                    .computer_name = System.Environment.MachineName
                    .event_type = sEventType
                    .date_time = Date.Now
                    ' Zero task numbers and blank labels or file names are left unset. A value
                    ' passes the > " " test only if it sorts after a single space, so "", " " and
                    ' Nothing are all skipped.
                    If Not iTask = 0 Then
                        .task_number = iTask
                    End If
                    If sTaskLabel > " " Then
                        .task_label = sTaskLabel
                    End If
                    If sDataFile > " " Then
                        .data_file = sDataFile
                    End If
                    .message = sMessage
                End With

                ' A failed insert is reported to the Windows event log with both the event text
                ' and the error, and is not rethrown.
                Try
                    Utilities._TryToAddNew(DET, DER)
                Catch ex As Exception
                    'If write to database table fails (for some unknown reason...)
                    '   - write to the event log, and carry on !
                    CreateWindowsEventLogEntry(
                        String.Format("Failed to add event to event table. " +
                                      "Message: {0}; {1}", sMessage, ex.Message),
                                      EventLogEntryType.Error)
                End Try
            End Using
        End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' String.Format runs before anything is logged. A format string whose placeholders exceed args
    ''' throws FormatException, and nothing is written.
    ''' </summary>
    Public Sub AddEvent(ByRef Category As eEventLevel, _
                        ByRef iTask As Integer, _
                        ByRef sTaskLabel As String, _
                        ByRef sDataFile As String, _
                        ByVal sMessage As String, _
                        ByVal bWinLog As Boolean, _
                        ByVal ParamArray args() As Object)
        AddEvent(Category, iTask, sTaskLabel, sDataFile, String.Format(sMessage, args), bWinLog)
    End Sub

    ''' <summary>
    ''' Logs at information level with no task number, label or data file.
    ''' </summary>
    Public Sub AddEvent(ByVal sMessage As String, Optional ByVal bWinLog As Boolean = False)
        AddEvent(eEventLevel.eInformation, _
                 0, _
                 String.Empty, _
                 String.Empty, _
                 sMessage,
                 bWinLog)
    End Sub

    Public Sub AddEvent(ByVal sMessage As String, ByVal bWinLog As Boolean, ByVal ParamArray args() As Object)
        AddEvent(String.Format(sMessage, args), bWinLog)
    End Sub

    ''' <summary>
    ''' Logs to the file and table but never to the Windows log. It then stamps the message into the
    ''' given result row and saves that row.
    ''' </summary>
    Public Sub AddEvent(ByRef Category As eEventLevel, _
                        ByRef iTask As Integer, _
                        ByRef sTaskLabel As String, _
                        ByRef sDataFile As String, _
                        ByVal sMessage As String, _
                        ByRef ResultRow As DaemonResultRow)

		AddEvent(Category, iTask, sTaskLabel, sDataFile, sMessage, False)

		' Only rows that already carry an input_data_file are updated.
		If Not IsNothing(ResultRow) Then
			If Not IsNothing(ResultRow.input_data_file) Then
				With ResultRow
					' A non-empty message gets a timestamp prefix and is cut to 255 characters. A
					' 300-character message therefore keeps only its first 255 characters after
					' the prefix is added.
					If sMessage > "" Then
						sMessage = Date.Now.ToString & " " & sMessage
						.event_log_message = Left(sMessage, 255)
					End If

					Using CNN As New MascotDBConnection(m_strADOConnect, m_iOdbcDbEngine)
						Dim DRT As DaemonResultTable = New DaemonResultTable(CNN)
						Try
							' Any failure to update the row is silently ignored.
							Utilities._TryToUpdateRow(DRT, ResultRow) 'We'll make every effort to update, but we don't care if we fail
						Catch ex As Exception

						End Try
					End Using
				End With
			End If
		End If

	End Sub

    ''' <summary>
    ''' Returns Nothing at end of file, and also when the file is missing or could not be opened.
    ''' </summary>
    Public Function ReadLine() As String
		If m_AccessType <> FileAccess.Read Then
			Throw New ApplicationException("Mascot Daemon log file not opened in read mode")
		End If
        If m_srEventLog Is Nothing Then
            OpenForReading()
        End If
        If m_srEventLog IsNot Nothing Then
            Return m_srEventLog.ReadLine()
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Shared, so it works without an instance. It registers the source under the Application log
    ''' if needed, and swallows failures in both steps.
    ''' </summary>
    Public Shared Sub CreateWindowsEventLogEntry(ByVal sText As String, _
												 ByVal type As EventLogEntryType, _
                                                 Optional ByVal sAppDomainName As String = "QuasaNix Mascot Daemon" _
												)
        ' Create an EventLog instance and assign its source.
        Try
            If Not EventLog.SourceExists(sAppDomainName) Then
                EventLog.CreateEventSource(sAppDomainName, "Application")
            End If
        Catch
            'Do nothing, we probably don't have privileges to create an entry
            '	in this log...
        End Try
        Try
            Using myLog As EventLog = New EventLog
                myLog.Source = sAppDomainName
                myLog.WriteEntry(sText, type)
            End Using
        Catch
            'Do nothing, we probably don't have privileges to create an entry
            '	in this log...
        End Try
	End Sub

	Private Sub OpenForReading()
		Dim sfileName As String

		Using prefs As New PreferenceStore(PreferenceStore.eArea.eGlobal, "Preferences", False)
			sfileName = Path.Combine(CStr(prefs.GetValue("AppDataPath")), "Mascot_Daemon_Event_Log.csv")
		End Using

		Try

			If File.Exists(sfileName) Then

				' FileShare.ReadWrite allows a writer to keep appending while this reader is open.
				m_fsLogFile = New FileStream(sfileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
				m_srEventLog = New StreamReader(m_fsLogFile)
				m_srEventLog.ReadLine() 'Skip past the header

				Dim finfo As FileInfo = New FileInfo(sfileName)
				' For a file over 2048 bytes, only the last 1536 bytes are read. For a 10000-byte
				' file, reading resumes at byte 8464 and the partial line there is dropped.
				If finfo.Length > 2048 Then				'Log file is bigger than 2k
					m_srEventLog.BaseStream.Seek(-1536, SeekOrigin.End)
					' Without discarding, the reader would return text it buffered from the start
					' of the file before the seek.
					m_srEventLog.DiscardBufferedData()
					m_srEventLog.ReadLine()				'Read past incomplete line
				End If

			End If

		Catch ex As Exception
			' On failure the reader stays Nothing, so EndOfStream reports True and ReadLine
			' returns Nothing.
			CreateWindowsEventLogEntry(String.Format("(MDS1085) Failed to open Mascot Daemon log file for reading: {0}", ex.Message), EventLogEntryType.Error)
		End Try

	End Sub

	Private Sub OpenForWriting()
		Try

			Using prefs As New PreferenceStore(PreferenceStore.eArea.eGlobal, "Preferences", False)
				' Opens in append mode with UTF-16 encoding and creates the file if it is missing.
				m_twLogFile = New StreamWriter(Path.Combine(CStr(prefs.GetValue("AppDataPath")), "Mascot_Daemon_Event_Log.csv"), True, System.Text.Encoding.Unicode)
			End Using

		Catch ex As Exception
			' Open has already set Write mode, so this AddEvent passes its check. With no writer
			' it skips the file and goes to the Windows log, plus the table if enabled.
			AddEvent(eEventLevel.eError, 0, "", "", String.Format("(MDS1086) Failed to open Mascot Daemon log file for writing: {0}", ex.Message), True)
		End Try

	End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
    End Sub

End Class
