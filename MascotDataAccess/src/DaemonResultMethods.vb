' Queries and maintains Mascot_Daemon_Results rows keyed by result_number and linked to tasks
' through task_UID. Every method builds SQL text, wraps it in a VistaDB or ODBC command according
' to the connection's DbEngine and runs it through the base class as a DataSet, scalar or
' non-query call. AddNew and Update pass the table name and key column to base-class versions
' instead. Optional filter and sort text come from the base class's ClauseString and SortString.
Imports System.Text

Public Class DaemonResultMethods
 Inherits DaemonOdbcCommand

 Public Sub New(ByRef conn As MascotDBConnection)
  MyBase.New(conn)
 End Sub

 Public Function GetResults() As DataSet
  Dim sbSQL As New StringBuilder("select * FROM Mascot_Daemon_Results")
  ' ClauseString is inserted after WHERE as written and before any ORDER BY, so it must be a
  ' complete condition in the target engine's SQL.
  If Not String.IsNullOrEmpty(ClauseString) Then
   sbSQL.AppendFormat(" where {0}", ClauseString)
  End If
  If Not String.IsNullOrEmpty(SortString) Then
   sbSQL.AppendFormat(" order by {0}", SortString)
  End If

  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand(sbSQL.ToString)
  Else
   cmd = New System.Data.Odbc.OdbcCommand(sbSQL.ToString)
  End If
  cmd.CommandType = CommandType.Text
  Return RunCommandDataSet(cmd)
 End Function

 Public Function GetResultNumber(ByVal iResultNumber As Integer) As DataSet
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   ' The integer is formatted straight into the text with no quotes, so result 7 becomes WHERE
   ' result_number = 7.
   cmd = New VistaDB.Provider.VistaDBCommand(String.Format("select * from Mascot_Daemon_Results where result_number = {0}", iResultNumber))
  Else
   cmd = New System.Data.Odbc.OdbcCommand(String.Format("select * from Mascot_Daemon_Results where result_number = {0}", iResultNumber))
  End If
  cmd.CommandType = CommandType.Text
  Return RunCommandDataSet(cmd)
 End Function

 Public Function GetMaxResultNumber() As Integer
  Dim iResultNumber As Integer
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand("SELECT MAX(result_number) AS maxUID FROM Mascot_Daemon_Results")
  Else
   cmd = New System.Data.Odbc.OdbcCommand("SELECT MAX(result_number) AS maxUID FROM Mascot_Daemon_Results")
  End If
  cmd.CommandType = CommandType.Text
  Dim rc As Object = RunCommandScalar(cmd)
  ' MAX over an empty table yields NULL, which arrives as DBNull and is reported as 0; with rows
  ' numbered 3 and 9 the result is 9.
  If IsDBNull(rc) Then
   iResultNumber = 0
  Else
   iResultNumber = Convert.ToInt32(rc)
  End If
  Return iResultNumber
 End Function

 Public Function GetResultsForTask(ByVal iTaskID As Integer) As DataSet
  Dim sbSQL As New StringBuilder(String.Format("select * FROM Mascot_Daemon_Results WHERE task_UID = {0}", iTaskID))
  If Not String.IsNullOrEmpty(SortString) Then
   sbSQL.AppendFormat(" order by {0}", SortString)
  End If
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand(sbSQL.ToString)
  Else
   cmd = New System.Data.Odbc.OdbcCommand(sbSQL.ToString)
  End If
  cmd.CommandType = CommandType.Text
  Return RunCommandDataSet(cmd)
 End Function

 Public Overloads Function AddNew(ByVal [record] As DaemonDataRecord) As Integer
  Return MyBase.AddNew([record], "Mascot_Daemon_Results")
 End Function

 Public Function Update(ByVal [record] As DaemonDataRecord) As Integer
  Return MyBase.Update([record], "Mascot_Daemon_Results", New String() {"result_number"})
 End Function

 Public Overrides Sub Delete(ByVal [record] As DaemonDataRecord)
  ' Only a Nothing value is rejected here; the key is then converted to Integer, and
  ' Convert.ToInt32 throws if it cannot be.
  Dim keyValue As Object = [record]("result_number").Value
  If keyValue Is Nothing Then
   Throw New ApplicationException("Result record not found when deleting")
  End If
  Dim iResultNumber As Integer = Convert.ToInt32(keyValue)
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand(String.Format("DELETE FROM Mascot_Daemon_Results WHERE result_number = {0}", iResultNumber))
  Else
   cmd = New System.Data.Odbc.OdbcCommand(String.Format("DELETE FROM Mascot_Daemon_Results WHERE result_number = {0}", iResultNumber))
  End If
  cmd.CommandType = CommandType.Text
  RunCommandNonQuery(cmd)
 End Sub

 Public Sub DeleteForTaskID(ByVal iTaskID As Integer)
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   ' Removes all result rows of the given task in one statement, however many match; a task with
   ' no results deletes nothing.
   cmd = New VistaDB.Provider.VistaDBCommand(String.Format("DELETE FROM Mascot_Daemon_Results WHERE Mascot_Daemon_Results.task_UID = {0}", iTaskID))
  Else
   cmd = New System.Data.Odbc.OdbcCommand(String.Format("DELETE FROM Mascot_Daemon_Results WHERE Mascot_Daemon_Results.task_UID = {0}", iTaskID))
  End If
  cmd.CommandType = CommandType.Text
  RunCommandNonQuery(cmd)
 End Sub
End Class
