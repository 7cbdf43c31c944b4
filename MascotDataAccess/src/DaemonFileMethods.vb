''' <summary>
''' Reads and writes rows of Mascot_Daemon_Files, with the task ID given at construction limiting
''' GetFiles to that task's rows. Each query is built as an ODBC or VistaDB command according to the
''' connection's engine and handed to the base class, whose late-bound calls pick the matching
''' provider. GetFileNameWithTask and DeleteForTaskID take their own task ID instead of the stored
''' one, so they can reach any task; the file name is embedded as a literal after doubling its
''' quotes, and its backslashes when the connection asks, as field values are escaped.
''' GetMaxFileNumber looks across the whole table, not one task, and returns 0 when the table is
''' empty. AddNew inserts the record's fields as given, so file_number must already be set; Update
''' matches on file_number, and Delete always throws, leaving DeleteForTaskID as the only removal
''' path.
''' </summary>
Public Class DaemonFileMethods
	Inherits DaemonOdbcCommand

	Private m_iTaskID As Integer = 0

	Public Sub New(ByRef conn As MascotDBConnection, ByVal iTaskID As Integer)
		MyBase.New(conn)
		m_iTaskID = iTaskID
	End Sub

	Public Function GetFiles() As DataSet

		Dim sql As New System.Text.StringBuilder(String.Format("select * FROM Mascot_Daemon_Files WHERE task_UID = {0}", m_iTaskID))
		If Not String.IsNullOrEmpty(SortString) Then
			sql.AppendFormat(" order by {0}", SortString)
		End If

		Dim command As Object
		If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
			command = New VistaDB.Provider.VistaDBCommand(sql.ToString)
		Else
			command = New Odbc.OdbcCommand(sql.ToString)
		End If
		command.CommandType = CommandType.Text

		Return RunCommandDataSet(command)

	End Function

	Public Function GetFileNameWithTask(ByVal sFileName As String, ByVal iTaskID As Integer) As DataSet

		Dim sSafeFileName As String = Replace(sFileName, "'", "''")
		If m_conn.EscapeBackSlashes Then
			sSafeFileName = Replace(sSafeFileName, "\", "\\")
		End If

		Dim command As Object
		If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
			command = New VistaDB.Provider.VistaDBCommand(String.Format("select * FROM Mascot_Daemon_Files WHERE task_UID = {0} AND file_name = '{1}'", iTaskID, sSafeFileName))
		Else
			command = New Odbc.OdbcCommand(String.Format("select * FROM Mascot_Daemon_Files WHERE task_UID = {0} AND file_name = '{1}'", iTaskID, sSafeFileName))
		End If
		command.CommandType = CommandType.Text

		Return RunCommandDataSet(command)

	End Function

	Public Function GetMaxFileNumber() As Integer

		Dim command As Object
		If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
			command = New VistaDB.Provider.VistaDBCommand("SELECT MAX(file_number) AS maxUID FROM Mascot_Daemon_Files")
		Else
			command = New Odbc.OdbcCommand("SELECT MAX(file_number) AS maxUID FROM Mascot_Daemon_Files")
		End If
		command.CommandType = CommandType.Text

		Dim oResult As Object = RunCommandScalar(command)

		If IsDBNull(oResult) Then
			Return 0
		End If

		Return Convert.ToInt32(oResult)

	End Function

	Public Function AddNew(ByVal record As DaemonDataRecord) As Integer

		Return MyBase.AddNew(record, "Mascot_Daemon_Files")

	End Function

	Public Function Update(ByVal record As DaemonDataRecord) As Integer

		Return MyBase.Update(record, "Mascot_Daemon_Files", "file_number")

	End Function

	Public Overrides Sub Delete(ByVal record As DaemonDataRecord)

		Throw New NotImplementedException("DaemonFileMethods.Delete")

	End Sub

	Public Sub DeleteForTaskID(ByVal iTaskID As Integer)

		Dim command As Object
		If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
			command = New VistaDB.Provider.VistaDBCommand(String.Format("DELETE FROM Mascot_Daemon_Files WHERE Mascot_Daemon_Files.task_UID = {0}", iTaskID))
		Else
			command = New Odbc.OdbcCommand(String.Format("DELETE FROM Mascot_Daemon_Files WHERE Mascot_Daemon_Files.task_UID = {0}", iTaskID))
		End If
		command.CommandType = CommandType.Text

		RunCommandNonQuery(command)

	End Sub
End Class
