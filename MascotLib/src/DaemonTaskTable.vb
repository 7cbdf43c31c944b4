' Wraps the daemon task records in a list of typed rows that also acts as an IDaemonDataSource,
' with every database read and write going through one DaemonTaskMethods instance made from the
' connection. Rows reach the list through Reload (replaces the contents) or GetRequestQueueTasks
' (appends), and each is built by CreateDaemonTask. The per-task setters work differently: they
' read a fresh copy of the row by ID and write it straight back, so rows already in the list are
' not changed. Per-row Dirty flags decide what the parameterless Update sends.
Imports MascotDataAccess
Imports System.Data.Odbc

Public Class DaemonTaskTable
	Inherits List(Of DaemonTaskRow)
	Implements IDaemonDataSource

#Region "Member variables"
	' Roles:
	' - load task(s)
	' - store task updates
	Private m_TaskSet As DaemonTaskMethods = Nothing

	Private Const m_ksSource As String = "Mascot_Daemon_Tasks"
#End Region

#Region "Functions to populate the object"
	Public Sub New(ByRef conn As MascotDBConnection)
		m_TaskSet = New DaemonTaskMethods(conn)
	End Sub

	''' <summary>
	''' Returns Nothing when no row matches, and throws if the ID matches more than one row. The row
	''' is built but not added to this list.
	''' </summary>
	Public Function GetTask(iTaskID As Integer) As DaemonTaskRow
		Dim dTaskRow As DaemonTaskRow = Nothing

		Dim dsResults As DataSet = m_TaskSet.GetTask(iTaskID)
		Select Case dsResults.Tables(0).Rows.Count
			Case 0
				Exit Select
			Case 1
				dTaskRow = CreateDaemonTask(dsResults.Tables(0).Rows(0))
			Case Else
				Throw New ApplicationException("Too many rows returned from GetTask")
		End Select

		Return dTaskRow
	End Function

	''' <summary>
	''' Appends without clearing first, so calling it twice lists the queue twice; the result is the
	''' list's total Count, not the number of rows just added.
	''' </summary>
	Public Function GetRequestQueueTasks() As Integer
		Dim dsResults As DataSet

		dsResults = m_TaskSet.GetRequestQueueTasks()
		For Each drIter As DataRow In dsResults.Tables(0).Rows
			Add(CreateDaemonTask(drIter))
		Next

		Return Count
	End Function

	Public Function GetFileCountForTask(dt As DaemonTaskRow) As Integer
		Return m_TaskSet.GetFileCountForTask(dt.task_UID)
	End Function

	''' <summary>
	''' Each SetTask* method reads its own copy of the row and saves it at once with Update(record),
	''' so a matching row already held in the list keeps its old values until Reload.
	''' </summary>
	Public Sub SetTaskStatus(iTaskID As Integer, sStatus As String)
		Dim dTaskRow As DaemonTaskRow = Me.GetTask(iTaskID)
		If dTaskRow Is Nothing Then
			Throw New ApplicationException(String.Format("DaemonTaskTable: Can't find task for ID {0} when setting status to {1}", iTaskID, sStatus))
		End If

		dTaskRow.task_status = sStatus

		Me.Update(dTaskRow)
	End Sub

	Public Sub SetTaskStatus(iTaskID As Integer, sStatus As String, sActionRequest As String, sActionResponse As String)
		Dim dTaskRow As DaemonTaskRow = Me.GetTask(iTaskID)
		If dTaskRow Is Nothing Then
			Throw New ApplicationException(String.Format("DaemonTaskTable: Can't find task for ID {0} when setting status to {1}", iTaskID, sStatus))
		End If

		dTaskRow.task_status = sStatus
		dTaskRow.action_request = sActionRequest
		dTaskRow.action_response = sActionResponse

		Me.Update(dTaskRow)
	End Sub

	Public Sub SetTaskActionRequest(iTaskID As Integer, sActionRequest As String)
		Dim dTaskRow As DaemonTaskRow = Me.GetTask(iTaskID)
		If dTaskRow Is Nothing Then
			Throw New MascotTaskException(iTaskID, "Could not find task")
		End If
		' A task still holding a request or an unanswered response rejects a new request; the
		' response is then cleared so the new request starts unanswered.
		If Utilities.GetFieldOrDefault(dTaskRow.action_request, "") <> "" Or Utilities.GetFieldOrDefault(dTaskRow.action_response, "") <> "" Then
			Throw New MascotTaskException(iTaskID, "This command is not valid at the moment")
		End If
		dTaskRow.action_request = sActionRequest
		dTaskRow.action_response = Nothing
		Try
			Me.Update(dTaskRow)
		Catch ex As Exception
			Throw New MascotTaskException(iTaskID, String.Format("Failed to update task: {0}", ex.Message))
		End Try
	End Sub

	Public Sub SetTaskStartTime(iTaskID As Integer, start As DateTime)
		Dim dTaskRow As DaemonTaskRow = Me.GetTask(iTaskID)
		If dTaskRow Is Nothing Then
			Throw New ApplicationException(String.Format("DaemonTaskTable: Can't find task for ID {0} when setting start_time to {1}", iTaskID, start))
		End If
		dTaskRow.start_time = start
		Me.Update(dTaskRow)
	End Sub

	''' <summary>
	''' Used only by Reload; GetRequestQueueTasks calls CreateDaemonTask and Add directly, which
	''' does the same thing.
	''' </summary>
	Private Function AddTaskRow(dr As DataRow) As DaemonTaskRow
		Dim dtNew As DaemonTaskRow = CreateDaemonTask(dr)

		Me.Add(dtNew)

		Return dtNew
	End Function

	''' <summary>
	''' Each column is read by name, so a query result missing any of these columns fails here.
	''' </summary>
	Private Function CreateDaemonTask(dr As DataRow) As DaemonTaskRow
		Dim dtNew As New DaemonTaskRow
		With dtNew
			.task_UID = DBHelper.GetFieldInteger(dr("task_UID"))
			.task_label = DBHelper.GetFieldString(dr("task_label"))
			.parameter_set = DBHelper.GetFieldString(dr("parameter_set"))
			.import_filter = DBHelper.GetFieldString(dr("import_filter"))
			.filter_options = DBHelper.GetFieldString(dr("filter_options"))
			.schedule_type = DBHelper.GetFieldString(dr("schedule_type"))
			.new_files_only = DBHelper.GetFieldBoolean(dr("new_files_only"))
			.start_time = DBHelper.GetFieldDate(dr("start_time"))
			.monitor_directory = DBHelper.GetFieldString(dr("monitor_directory"))
			.monitor_filename = DBHelper.GetFieldString(dr("monitor_filename"))
			.follow_up = DBHelper.GetFieldShort(dr("follow_up"))
			.fu_score = DBHelper.GetFieldInteger(dr("fu_score"))
			.fu_repeat = DBHelper.GetFieldBoolean(dr("fu_repeat"))
			.fu_number = DBHelper.GetFieldInteger(dr("fu_number"))
			.fu_interval = DBHelper.GetFieldString(dr("fu_interval"))
			.fu_move = DBHelper.GetFieldBoolean(dr("fu_move"))
			.fu_discard = DBHelper.GetFieldBoolean(dr("fu_discard"))
			.fu_task = DBHelper.GetFieldString(dr("fu_task"))
			.task_status = DBHelper.GetFieldString(dr("task_status"))
			.sub_directories = DBHelper.GetFieldBoolean(dr("sub_directories"))
			.user_name = DBHelper.GetFieldString(dr("user_name"))
			.computer_name = DBHelper.GetFieldString(dr("computer_name"))
			.auto_print = DBHelper.GetFieldBoolean(dr("auto_print"))
			.pre_task_command = DBHelper.GetFieldString(dr("pre_task_command"))
			.pre_task_wait = DBHelper.GetFieldBoolean(dr("pre_task_wait"))
			.pre_task_halt = DBHelper.GetFieldBoolean(dr("pre_task_halt"))
			.pre_search_command = DBHelper.GetFieldString(dr("pre_search_command"))
			.pre_search_wait = DBHelper.GetFieldBoolean(dr("pre_search_wait"))
			.pre_search_halt = DBHelper.GetFieldBoolean(dr("pre_search_halt"))
			.post_search_command = DBHelper.GetFieldString(dr("post_search_command"))
			.post_search_wait = DBHelper.GetFieldBoolean(dr("post_search_wait"))
			.post_search_halt = DBHelper.GetFieldBoolean(dr("post_search_halt"))
			.post_task_command = DBHelper.GetFieldString(dr("post_task_command"))
			.post_task_wait = DBHelper.GetFieldBoolean(dr("post_task_wait"))
			.post_task_halt = DBHelper.GetFieldBoolean(dr("post_task_halt"))
			.action_request = DBHelper.GetFieldString(dr("action_request"))
			.action_response = DBHelper.GetFieldString(dr("action_response"))
			.merge_data_files = DBHelper.GetFieldBoolean(dr("merge_data_files"))
			.search_priority = DBHelper.GetFieldShort(dr("search_priority"))
			.mascot_user_id = DBHelper.GetFieldString(dr("mascot_user_id"))
			.filter_fields = DBHelper.GetFieldString(dr("filter_fields"))
			.export_fields = DBHelper.GetFieldString(dr("export_fields"))
			.start_after = DBHelper.GetFieldString(dr("start_after"))

			' Cleared after every field is copied, so a row just read from the database counts as
			' unchanged for Dirty and is skipped by the parameterless Update.
			.Dirty = False
		End With

		Return dtNew
	End Function

#End Region

#Region "Functions to inherit from IDaemonDataSource"

	Public ReadOnly Property Source() As String Implements IDaemonDataSource.Source
		Get
			Return m_ksSource
		End Get
	End Property

	''' <summary>
	''' True as soon as any listed row is dirty; an empty list gives False.
	''' </summary>
	Public ReadOnly Property Dirty() As Boolean Implements IDaemonDataSource.Dirty
		Get
			For Each dtIter As DaemonTaskRow In Me
				If dtIter.Dirty Then
					Return True
				End If
			Next

			Return False
		End Get
	End Property

	''' <summary>
	''' Clears first, so rows added by GetRequestQueueTasks or changed but unsaved are dropped.
	''' </summary>
	Public Function Reload() As Integer Implements IDaemonDataSource.Reload
		Dim dsResults As DataSet
		Me.Clear()
		dsResults = m_TaskSet.GetTasks()
		For Each drIter As DataRow In dsResults.Tables(0).Rows
			Me.AddTaskRow(drIter)
		Next
		Return Count
	End Function

	''' <summary>
	''' Writes only the rows flagged dirty. This method does not reset their flags, so a later call
	''' can send them again.
	''' </summary>
	Public Sub Update() Implements IDaemonDataSource.Update
		For Each dtIter As DaemonTaskRow In Me
			If dtIter.Dirty Then
				m_TaskSet.Update(dtIter)
			End If
		Next
	End Sub

	''' <summary>
	''' Writes the given record at once, whether or not it is in this list or flagged dirty.
	''' </summary>
	Public Sub Update(ByVal [record] As DaemonDataRecord) Implements IDaemonDataSource.Update
		Me.m_TaskSet.Update([record])
	End Sub

	''' <summary>
	''' Keys are the field name plus a running index, so for "user_name" the entries are
	''' "user_name0", "user_name1" and so on. Every value is tagged as a string whatever its column
	''' type.
	''' </summary>
	Public Function GetAllDistinctValues(ByVal [sFieldName] As String) As DaemonDataFieldCollection
		Dim results As DataSet
		Dim fields As DaemonDataFieldCollection
		Dim idx As Integer = 0

		results = Me.m_TaskSet.GetAllDistinctValues([sFieldName])

		fields = New DaemonDataFieldCollection()
		For Each row As DataRow In results.Tables(0).Rows()
			fields.Add([sFieldName] & idx.ToString(), New DaemonDataField([sFieldName], row([sFieldName]), eDaemonDataFieldType.eString))
			idx += 1
		Next

		Return fields
	End Function

	''' <summary>
	''' The new ID is one above the current maximum, so with a maximum of 41 the record gets 42. The
	''' record must be a DaemonTaskRow or the cast throws, and it is stored in the database but not
	''' added to this list.
	''' </summary>
	Public Function AddNew(ByVal [record] As DaemonDataRecord) As Integer Implements IDaemonDataSource.AddNew
		Dim iTaskID As Integer = Me.m_TaskSet.GetMaxTaskNumber() + 1

		DirectCast([record], DaemonTaskRow).task_UID = iTaskID
		Me.m_TaskSet.AddNew([record])

		Return iTaskID
	End Function

	''' <summary>
	''' The database row goes first. List removal matches by reference, so a copy of the row that is
	''' not the listed instance leaves the list unchanged.
	''' </summary>
	Public Sub Delete(ByVal [record] As DaemonDataRecord) Implements IDaemonDataSource.Delete
		Me.m_TaskSet.Delete([record])
		Me.Remove(DirectCast([record], DaemonTaskRow))
	End Sub

	Public Property SortString() As String Implements IDaemonDataSource.SortString
		Get
			Return m_TaskSet.SortString
		End Get
		Set(value As String)
			m_TaskSet.SortString = value
		End Set
	End Property

	Public Property ClauseString() As String Implements IDaemonDataSource.ClauseString
		Get
			Return m_TaskSet.ClauseString
		End Get
		Set(value As String)
			m_TaskSet.ClauseString = value
		End Set
	End Property

#End Region

End Class
