Option Strict On
Option Explicit On

Imports System.Environment
Imports MascotDataAccess

''' <summary>
''' One stored task record. Each property keeps its value in a private field and, when set, also
''' records it in the inherited Field collection under its own name with a type tag, then marks the
''' record Dirty.
''' </summary>
Public Class DaemonTaskRow
	Inherits DaemonDataRecord

	''' <summary>
	''' These fields stay Nothing until a setter runs. Writing them directly neither records a Field
	''' entry nor marks the record Dirty, so changes must go through the properties.
	''' </summary>
	Private m_task_UID As Integer?
	Private m_task_label As String = Nothing
	Private m_parameter_set As String = Nothing
	Private m_import_filter As String = Nothing
	Private m_filter_options As String = Nothing
	Private m_schedule_type As String = Nothing
	Private m_new_files_only As Boolean?
	Private m_start_time As Date?
	Private m_monitor_directory As String = Nothing
	Private m_monitor_filename As String = Nothing
	Private m_follow_up As Short?
	Private m_fu_score As Integer?
	Private m_fu_repeat As Boolean?
	Private m_fu_number As Integer?
	Private m_fu_interval As String = Nothing
	Private m_fu_move As Boolean?
	Private m_fu_discard As Boolean?
	Private m_fu_task As String = Nothing
	Private m_task_status As String = Nothing
	Private m_sub_directories As Boolean?
	Private m_user_name As String = Nothing
	Private m_computer_name As String = Nothing
	Private m_auto_print As Boolean?

	Private m_pre_task_command As String = Nothing
	Private m_pre_task_wait As Boolean?
	Private m_pre_task_halt As Boolean?
	Private m_pre_search_command As String = Nothing
	Private m_pre_search_wait As Boolean?
	Private m_pre_search_halt As Boolean?

	Private m_post_search_command As String = Nothing
	Private m_post_search_wait As Boolean?
	Private m_post_search_halt As Boolean?
	Private m_post_task_command As String = Nothing
	Private m_post_task_wait As Boolean?
	Private m_post_task_halt As Boolean?
	Private m_action_request As String = Nothing
	Private m_action_response As String = Nothing
	Private m_merge_data_files As Boolean?
	Private m_search_priority As Short?
	Private m_mascot_user_id As String = Nothing
	Private m_filter_fields As String = Nothing
	Private m_export_fields As String = Nothing
	Private m_start_after As String = Nothing
	Private m_msm_user_name As String = Nothing
	Private m_msm_group_name As String = Nothing


	Public Property task_UID As Integer?
		Get
			Return m_task_UID
		End Get
		Set(value As Integer?)
			' The backing field, the Field entry and Dirty are updated together. Getters read only
			' the backing field, so any change that skips the setter leaves Field out of step with
			' it.
			m_task_UID = value
			' The Field key is the property name as text. Renaming the property does not change
			' it, so the string must be edited by hand to keep them matching.
			Field("task_UID") = New DaemonDataField(value, eDaemonDataFieldType.eInteger)
			' Dirty is set even when the new value equals the old one. Setting Nothing still
			' records a Field entry that holds Nothing.
			Dirty = True
		End Set
	End Property

	Public Property task_label As String
		Get
			Return m_task_label
		End Get
		Set(value As String)
			m_task_label = value
			Field("task_label") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property parameter_set As String
		Get
			Return m_parameter_set
		End Get
		Set(value As String)
			m_parameter_set = value
			Field("parameter_set") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property import_filter As String
		Get
			Return m_import_filter
		End Get
		Set(value As String)
			m_import_filter = value
			Field("import_filter") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property filter_options As String
		Get
			Return m_filter_options
		End Get
		Set(value As String)
			m_filter_options = value
			Field("filter_options") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property schedule_type As String
		Get
			Return m_schedule_type
		End Get
		Set(value As String)
			m_schedule_type = value
			Field("schedule_type") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property new_files_only As Boolean?
		Get
			Return m_new_files_only
		End Get
		Set(value As Boolean?)
			m_new_files_only = value
			' Boolean? has three states, and Nothing is stored as its own value, separate from
			' False.
			Field("new_files_only") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property

	Public Property start_time As Date?
		Get
			Return m_start_time
		End Get
		Set(value As Date?)
			m_start_time = value
			' Date? values are tagged eDate. The tag must follow the declared type of the
			' property.
			Field("start_time") = New DaemonDataField(value, eDaemonDataFieldType.eDate)
			Dirty = True
		End Set
	End Property

	Public Property monitor_directory As String
		Get
			Return m_monitor_directory
		End Get
		Set(value As String)
			m_monitor_directory = value
			Field("monitor_directory") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property monitor_filename As String
		Get
			Return m_monitor_filename
		End Get
		Set(value As String)
			m_monitor_filename = value
			Field("monitor_filename") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property follow_up As Short?
		Get
			Return m_follow_up
		End Get
		Set(value As Short?)
			m_follow_up = value
			' Short? values are tagged eShort rather than eInteger, and search_priority does
			' the same. Changing a property's type means changing its tag too.
			Field("follow_up") = New DaemonDataField(value, eDaemonDataFieldType.eShort)
			Dirty = True
		End Set
	End Property

	Public Property fu_score As Integer?
		Get
			Return m_fu_score
		End Get
		Set(value As Integer?)
			m_fu_score = value
			Field("fu_score") = New DaemonDataField(value, eDaemonDataFieldType.eInteger)
			Dirty = True
		End Set
	End Property

	Public Property fu_repeat As Boolean?
		Get
			Return m_fu_repeat
		End Get
		Set(value As Boolean?)
			m_fu_repeat = value
			Field("fu_repeat") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property

	Public Property fu_number As Integer?
		Get
			Return m_fu_number
		End Get
		Set(value As Integer?)
			m_fu_number = value
			Field("fu_number") = New DaemonDataField(value, eDaemonDataFieldType.eInteger)
			Dirty = True
		End Set
	End Property

	Public Property fu_interval As String
		Get
			Return m_fu_interval
		End Get
		Set(value As String)
			m_fu_interval = value
			Field("fu_interval") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property fu_move As Boolean?
		Get
			Return m_fu_move
		End Get
		Set(value As Boolean?)
			m_fu_move = value
			Field("fu_move") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property

	Public Property fu_discard As Boolean?
		Get
			Return m_fu_discard
		End Get
		Set(value As Boolean?)
			m_fu_discard = value
			Field("fu_discard") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property

	Public Property fu_task As String
		Get
			Return m_fu_task
		End Get
		Set(value As String)
			m_fu_task = value
			Field("fu_task") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property task_status As String
		Get
			Return m_task_status
		End Get
		Set(value As String)
			m_task_status = value
			Field("task_status") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property sub_directories As Boolean?
		Get
			Return m_sub_directories
		End Get
		Set(value As Boolean?)
			m_sub_directories = value
			Field("sub_directories") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property

	Public Property user_name As String
		Get
			Return m_user_name
		End Get
		Set(value As String)
			m_user_name = value
			Field("user_name") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property computer_name As String
		Get
			Return m_computer_name
		End Get
		Set(value As String)
			m_computer_name = value
			Field("computer_name") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property auto_print As Boolean?
		Get
			Return m_auto_print
		End Get
		Set(value As Boolean?)
			m_auto_print = value
			Field("auto_print") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property

	''' <summary>
	''' Each pre- and post-command has its own wait and halt flags. Setting or clearing the command
	''' leaves those flags as they were.
	''' </summary>
	Public Property pre_task_command As String
		Get
			Return m_pre_task_command
		End Get
		Set(value As String)
			m_pre_task_command = value
			Field("pre_task_command") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property
	Public Property pre_task_wait As Boolean?
		Get
			Return m_pre_task_wait
		End Get
		Set(value As Boolean?)
			m_pre_task_wait = value
			Field("pre_task_wait") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property
	Public Property pre_task_halt As Boolean?
		Get
			Return m_pre_task_halt
		End Get
		Set(value As Boolean?)
			m_pre_task_halt = value
			Field("pre_task_halt") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property


	Public Property pre_search_command As String
		Get
			Return m_pre_search_command
		End Get
		Set(value As String)
			m_pre_search_command = value
			Field("pre_search_command") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property
	Public Property pre_search_wait As Boolean?
		Get
			Return m_pre_search_wait
		End Get
		Set(value As Boolean?)
			m_pre_search_wait = value
			Field("pre_search_wait") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property
	Public Property pre_search_halt As Boolean?
		Get
			Return m_pre_search_halt
		End Get
		Set(value As Boolean?)
			m_pre_search_halt = value
			Field("pre_search_halt") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property

	Public Property post_search_command As String
		Get
			Return m_post_search_command
		End Get
		Set(value As String)
			m_post_search_command = value
			Field("post_search_command") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property
	Public Property post_search_wait As Boolean?
		Get
			Return m_post_search_wait
		End Get
		Set(value As Boolean?)
			m_post_search_wait = value
			Field("post_search_wait") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property
	Public Property post_search_halt As Boolean?
		Get
			Return m_post_search_halt
		End Get
		Set(value As Boolean?)
			m_post_search_halt = value
			Field("post_search_halt") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property

	Public Property post_task_command As String
		Get
			Return m_post_task_command
		End Get
		Set(value As String)
			m_post_task_command = value
			Field("post_task_command") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property
	Public Property post_task_wait As Boolean?
		Get
			Return m_post_task_wait
		End Get
		Set(value As Boolean?)
			m_post_task_wait = value
			Field("post_task_wait") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property
	Public Property post_task_halt As Boolean?
		Get
			Return m_post_task_halt
		End Get
		Set(value As Boolean?)
			m_post_task_halt = value
			Field("post_task_halt") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property

	Public Property action_request As String
		Get
			Return m_action_request
		End Get
		Set(value As String)
			m_action_request = value
			Field("action_request") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property action_response As String
		Get
			Return m_action_response
		End Get
		Set(value As String)
			m_action_response = value
			Field("action_response") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property merge_data_files As Boolean?
		Get
			Return m_merge_data_files
		End Get
		Set(value As Boolean?)
			m_merge_data_files = value
			Field("merge_data_files") = New DaemonDataField(value, eDaemonDataFieldType.eBoolean)
			Dirty = True
		End Set
	End Property

	Public Property search_priority As Short?
		Get
			Return m_search_priority
		End Get
		Set(value As Short?)
			m_search_priority = value
			Field("search_priority") = New DaemonDataField(value, eDaemonDataFieldType.eShort)
			Dirty = True
		End Set
	End Property

	Public Property mascot_user_id As String
		Get
			Return m_mascot_user_id
		End Get
		Set(value As String)
			m_mascot_user_id = value
			Field("mascot_user_id") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property filter_fields As String
		Get
			Return m_filter_fields
		End Get
		Set(value As String)
			m_filter_fields = value
			Field("filter_fields") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property
	Public Property export_fields As String
		Get
			Return m_export_fields
		End Get
		Set(value As String)
			m_export_fields = value
			Field("export_fields") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property
	Public Property start_after As String
		Get
			Return m_start_after
		End Get
		Set(value As String)
			m_start_after = value
			Field("start_after") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	Public Property msm_user_name As String
		Get
			Return m_msm_user_name
		End Get
		Set(value As String)
			m_msm_user_name = value
			Field("msm_user_name") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property
	Public Property msm_group_name As String
		Get
			Return m_msm_group_name
		End Get
		Set(value As String)
			m_msm_group_name = value
			Field("msm_group_name") = New DaemonDataField(value, eDaemonDataFieldType.eString)
			Dirty = True
		End Set
	End Property

	''' <summary>
	''' Check if the Daemon task is running on this computer
	''' </summary>
	Public Function IsLocalTask(ByRef showMessage As Boolean) As Boolean
		' The result starts as local, and only the two checks below can change it to foreign.
		Dim rv = True
		Try
			' A task with no computer name counts as foreign whenever this machine reports a name.
			' It stays local only when both names are missing.
			If computer_name Is Nothing AndAlso MachineName <> "" Then
				rv = False
			End If
			' Names are compared upper-cased, so "lab-pc" matches a machine named "LAB-PC". An
			' empty stored name is not Nothing, so it lands here and never matches a named
			' machine.
			If computer_name IsNot Nothing AndAlso (computer_name.ToUpper <> MachineName.ToUpper) Then
				rv = False
			End If
		Catch ex As Exception
			' Failures are logged under code MDS1049 and not rethrown. The caller gets the result
			' reached before the failure, which is still local if the first check threw.
			Dim msg = $"(MDS1049) : {ex.Message}"
			g_Log.AddEvent(MascotLog.eEventLevel.eError, 0, " ", " ", msg, False)
		End Try

		Return rv
	End Function

End Class
