''' <summary>
''' Reads and writes rows of Mascot_Daemon_Heartbeat through the shared command base, choosing an
''' ODBC or VistaDB command by the connection's engine. Unlike the other tables, AddNew numbers the
''' row itself: it reads MAX(row_number), adds one and writes that into the record's row_number
''' field before inserting, so the record must already hold that field or the indexer throws. For
''' example, a highest row of 41 gives 42, and an empty table, whose MAX is null and so counts as 0,
''' gives 1. Update matches on row_number; Delete always throws.
''' </summary>
Public Class DaemonHeartbeatMethods
	Inherits DaemonOdbcCommand

	Public Sub New(ByRef conn As MascotDBConnection)
		MyBase.New(conn)
	End Sub

	Public Function GetHeartbeats() As DataSet

		Dim sql As New System.Text.StringBuilder("select * FROM Mascot_Daemon_Heartbeat")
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

	Public Function GetMaxHeartbeatNumber() As Integer

		Dim command As Object
		If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
			command = New VistaDB.Provider.VistaDBCommand("SELECT MAX(row_number) AS maxRow FROM Mascot_Daemon_Heartbeat")
		Else
			command = New Odbc.OdbcCommand("SELECT MAX(row_number) AS maxRow FROM Mascot_Daemon_Heartbeat")
		End If
		command.CommandType = CommandType.Text

		Dim oResult As Object = RunCommandScalar(command)

		If IsDBNull(oResult) Then
			Return 0
		End If

		Return Convert.ToInt32(oResult)

	End Function

	Public Overloads Function AddNew(ByVal record As DaemonDataRecord) As Integer

		Dim iUid As Integer = GetMaxHeartbeatNumber() + 1
		record("row_number").Value = iUid
		Return MyBase.AddNew(record, "Mascot_Daemon_Heartbeat")

	End Function

	Public Function Update(ByVal record As DaemonDataRecord) As Integer

		Return MyBase.Update(record, "Mascot_Daemon_Heartbeat", "row_number")

	End Function

	Public Overrides Sub Delete(ByVal record As DaemonDataRecord)

		Throw New NotImplementedException("DaemonHeartbeatMethods.Delete")

	End Sub

End Class
