''' <summary>
''' Reads and writes rows of Mascot_Daemon_Events through the shared command base, building each
''' query as an ODBC or VistaDB command according to the connection's engine so that the base
''' class's late-bound calls reach the matching provider. GetEvents appends SortString as an
''' order-by clause when it is set. GetMaxEventNumber returns 0 for an empty table, since MAX then
''' yields a database null. AddNew writes whatever fields the record holds, so callers set
''' event_number themselves; Update matches rows on event_number, and Delete always throws.
''' </summary>
Public Class DaemonEventMethods
	Inherits DaemonOdbcCommand

	Public Sub New(ByRef conn As MascotDBConnection)
		MyBase.New(conn)
	End Sub

	Public Function GetEvents() As DataSet

		Dim sql As New System.Text.StringBuilder("select * FROM Mascot_Daemon_Events")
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

	Public Function GetMaxEventNumber() As Integer

		Dim command As Object
		If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
			command = New VistaDB.Provider.VistaDBCommand("SELECT MAX(event_number) AS maxUID FROM Mascot_Daemon_Events")
		Else
			command = New Odbc.OdbcCommand("SELECT MAX(event_number) AS maxUID FROM Mascot_Daemon_Events")
		End If
		command.CommandType = CommandType.Text

		Dim oResult As Object = RunCommandScalar(command)

		If IsDBNull(oResult) Then
			Return 0
		End If

		Return Convert.ToInt32(oResult)

	End Function

	Public Function AddNew(ByVal record As DaemonDataRecord) As Integer

		Return MyBase.AddNew(record, "Mascot_Daemon_Events")

	End Function

	Public Function Update(ByVal record As DaemonDataRecord) As Integer

		Return MyBase.Update(record, "Mascot_Daemon_Events", "event_number")

	End Function

	Public Overrides Sub Delete(ByVal record As DaemonDataRecord)
		Throw New NotImplementedException("DaemonEventMethods.Delete")
	End Sub

End Class
