''' <summary>
''' Reads, adds, updates and deletes rows of Mascot_Daemon_Parameters, where parameter_set_label is
''' the key. Each query method builds SQL text, picks a VistaDB or ODBC command object from the
''' connection's DbEngine, sets it to text and hands it to a base-class Run method. Inserts and
''' updates instead pass the table name, and for updates the key column, to base-class versions.
''' </summary>
Public Class DaemonParamsMethods
 Inherits DaemonOdbcCommand
 Public Sub New(ByRef conn As MascotDBConnection)
  MyBase.New(conn)
 End Sub

 Public Function GetParameters() As DataSet
  Dim sbSQL As New System.Text.StringBuilder("select * FROM Mascot_Daemon_Parameters")
  If Not String.IsNullOrEmpty(SortString) Then
   ' SortString comes from the base class and is appended as written as the ORDER BY clause; when
   ' it is empty, no ordering is requested.
   sbSQL.AppendFormat(" order by {0}", SortString)
  End If

  ' Declared As Object so both command types share the lines below; CommandType is then set
  ' through late binding.
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand(sbSQL.ToString)
  Else
   cmd = New System.Data.Odbc.OdbcCommand(sbSQL.ToString)
  End If
  cmd.CommandType = CommandType.Text
  Return RunCommandDataSet(cmd)
 End Function

 Public Overrides Sub Delete(ByVal [record] As DaemonDataRecord)
  Dim keyValue As Object = [record]("parameter_set_label").Value
  If keyValue Is Nothing Then
   Throw New ApplicationException("Parameter set not found")
  End If
  ' Doubling each single quote keeps the label inside the quoted literal, so ab'c is written as
  ' 'ab''c'.
  Dim sLabel As String = Replace(keyValue.ToString, "'", "''")
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand(String.Format("delete from Mascot_Daemon_Parameters where parameter_set_label = '{0}'", sLabel))
  Else
   cmd = New System.Data.Odbc.OdbcCommand(String.Format("delete from Mascot_Daemon_Parameters where parameter_set_label = '{0}'", sLabel))
  End If
  cmd.CommandType = CommandType.Text
  RunCommandNonQuery(cmd)
 End Sub

 Public Overloads Function AddNew(ByVal [record] As DaemonDataRecord) As Integer
  Return MyBase.AddNew([record], "Mascot_Daemon_Parameters")
 End Function

 Public Function GetParameter(ByVal sLabel As String) As DataSet
  Dim sSafeLabel As String = Replace(sLabel, "'", "''")
  Dim cmd As Object
  If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
   cmd = New VistaDB.Provider.VistaDBCommand(String.Format("select * from Mascot_Daemon_Parameters where parameter_set_label = '{0}'", sSafeLabel))
  Else
   cmd = New System.Data.Odbc.OdbcCommand(String.Format("select * from Mascot_Daemon_Parameters where parameter_set_label = '{0}'", sSafeLabel))
  End If
  cmd.CommandType = CommandType.Text
  Return RunCommandDataSet(cmd)
 End Function

 Public Function Update(ByVal [record] As DaemonDataRecord) As Integer
  Return MyBase.Update([record], "Mascot_Daemon_Parameters", New String() {"parameter_set_label"})
 End Function

End Class
