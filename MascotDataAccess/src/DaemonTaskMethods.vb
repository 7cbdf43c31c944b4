''' <summary>
''' Reads and maintains Mascot_Daemon_Tasks rows keyed by task_UID, with helpers that count a task's
''' rows in Mascot_Daemon_Files, find the highest task number and list tasks waiting on a request
''' for this computer. Each query chooses a VistaDB or ODBC command from the connection's DbEngine,
''' sets it to text and runs it through the base class. AddNew and Update pass table and key names
''' to base-class versions.
''' </summary>
Public Class DaemonTaskMethods
 Inherits DaemonOdbcCommand

 Public Sub New(ByRef conn As MascotDBConnection)
  MyBase.New(conn)
 End Sub

 ''' <summary>
 ''' Writes every column of every row to Trace as name = value, closing each row with a separator
 ''' line; an empty table writes nothing.
 ''' </summary>
 Private Sub DisplayData(table As DataTable)
  For Each row As DataRow In table.Rows
   For Each col As DataColumn In table.Columns
    Trace.WriteLine(String.Format("{0} = {1}", col.ColumnName, row(col)))
   Next
   Trace.WriteLine("============================")
  Next
 End Sub

 Public Function GetTasks() As DataSet
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   ' Fixed ascending task_UID order; SortString is not consulted here, unlike the parameter and
   ' result queries.
   cmd = New VistaDB.Provider.VistaDBCommand("select * from Mascot_Daemon_Tasks order by task_UID ASC")
  Else
   cmd = New System.Data.Odbc.OdbcCommand("select * from Mascot_Daemon_Tasks order by task_UID ASC")
  End If
  cmd.CommandType = CommandType.Text
  Return RunCommandDataSet(cmd)
 End Function

 Public Function GetTask(ByVal iTaskID As Integer) As DataSet
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand(String.Format("select * from Mascot_Daemon_Tasks where task_uid = {0}", iTaskID))
  Else
   cmd = New System.Data.Odbc.OdbcCommand(String.Format("select * from Mascot_Daemon_Tasks where task_uid = {0}", iTaskID))
  End If
  cmd.CommandType = CommandType.Text
  Return RunCommandDataSet(cmd)
 End Function

 Public Function GetFileCountForTask(ByVal iTaskID As Integer) As Integer
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand(String.Format("SELECT COUNT(*) AS fileCount FROM Mascot_Daemon_Files WHERE task_UID = {0}", iTaskID))
  Else
   cmd = New System.Data.Odbc.OdbcCommand(String.Format("SELECT COUNT(*) AS fileCount FROM Mascot_Daemon_Files WHERE task_UID = {0}", iTaskID))
  End If
  cmd.CommandType = CommandType.Text
  ' COUNT(*) always returns a number, 0 when the task has no files, so the scalar is converted
  ' without a DBNull check.
  Return Convert.ToInt32(RunCommandScalar(cmd))
 End Function

 Public Function GetMaxTaskNumber() As Integer
  Dim iTaskID As Integer
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand("SELECT MAX(task_uid) AS maxUID FROM Mascot_Daemon_Tasks")
  Else
   cmd = New System.Data.Odbc.OdbcCommand("SELECT MAX(task_uid) AS maxUID FROM Mascot_Daemon_Tasks")
  End If
  cmd.CommandType = CommandType.Text
  Dim rc As Object = RunCommandScalar(cmd)
  ' An empty task table makes MAX return NULL, which arrives as DBNull and is reported here as 0.
  If IsDBNull(rc) Then
   iTaskID = 0
  Else
   iTaskID = Convert.ToInt32(rc)
  End If
  Return iTaskID
 End Function

 Public Function GetRequestQueueTasks() As DataSet
  ' Selects tasks whose action_request is Run, Pause, Cancel or Resume and whose computer_name
  ' equals the local computer's name, so each machine sees only its own pending requests.
  Dim sSQL As String = "SELECT * FROM Mascot_Daemon_Tasks WHERE (action_request = 'Run' OR action_request = 'Pause' OR action_request = 'Cancel' OR action_request = 'Resume') AND computer_name = '" & Environment.MachineName & "'"
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand(sSQL)
  Else
   cmd = New System.Data.Odbc.OdbcCommand(sSQL)
  End If
  cmd.CommandType = CommandType.Text
  Return RunCommandDataSet(cmd)
 End Function

 Public Function GetAllDistinctValues(ByVal sFieldName As String) As DataSet
  ' sFieldName is used both as the selected column and in the IS NOT NULL filter, so the result
  ' holds each distinct non-null value of that column once.
  Dim sSQL As String = "SELECT DISTINCT " & sFieldName & " FROM Mascot_Daemon_Tasks WHERE " & sFieldName & " IS NOT NULL"
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand(sSQL)
  Else
   cmd = New System.Data.Odbc.OdbcCommand(sSQL)
  End If
  cmd.CommandType = CommandType.Text
  Return RunCommandDataSet(cmd)
 End Function

 Public Overloads Function AddNew(ByVal [record] As DaemonDataRecord) As Integer
  Return MyBase.AddNew([record], "Mascot_Daemon_Tasks")
 End Function

 Public Function Update(ByVal [record] As DaemonDataRecord) As Integer
  Return MyBase.Update([record], "Mascot_Daemon_Tasks", New String() {"task_UID"})
 End Function

 Public Overrides Sub Delete(ByVal [record] As DaemonDataRecord)
  Dim keyValue As Object = [record]("task_UID").Value
  ' A Nothing key raises an ApplicationException before any SQL runs; any other value must convert
  ' to Integer.
  If keyValue Is Nothing Then
   Throw New ApplicationException("Task not found when deleting")
  End If
  Dim iTaskID As Integer = Convert.ToInt32(keyValue)
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand(String.Format("delete from Mascot_Daemon_Tasks where task_uid = {0}", iTaskID))
  Else
   cmd = New System.Data.Odbc.OdbcCommand(String.Format("delete from Mascot_Daemon_Tasks where task_uid = {0}", iTaskID))
  End If
  cmd.CommandType = CommandType.Text
  RunCommandNonQuery(cmd)
 End Sub

End Class
