' Holds the engine-aware plumbing the per-table classes share: each subclass builds an ODBC or
' VistaDB command, and the methods here attach the connection from GetMascotDB and run it as a
' dataset fill, a scalar or a non-query. AddNew and Update build the whole SQL text from a
' record's fields, turning each value into a literal through ToDataBaseValue and adjusting string
' literals per engine.
Imports System.Data.Odbc
Public MustInherit Class DaemonOdbcCommand

    Protected m_conn As MascotDBConnection

    MustOverride Sub Delete(ByVal record As DaemonDataRecord)

    Public Sub New(ByRef conn As MascotDBConnection)
        m_conn = conn
    End Sub

    ''' <summary>
    ''' Chosen at run time when a subclass passes its command as Object; the connection must be ODBC
    ''' here or the DirectCast throws, and the adapter fills a fresh DataSet.
    ''' </summary>
    Public Function RunCommandDataSet(ByVal command As OdbcCommand) As DataSet

        Dim ds As New DataSet

        command.Connection = DirectCast(m_conn.GetMascotDB, OdbcConnection)
        Dim da As New OdbcDataAdapter(command)

        da.Fill(ds)
        Return ds

    End Function

    Public Function RunCommandDataSet(ByVal command As VistaDB.Provider.VistaDBCommand) As DataSet

        Dim ds As New DataSet

        command.Connection = DirectCast(m_conn.GetMascotDB, VistaDB.Provider.VistaDBConnection)
        Dim da As New VistaDB.Provider.VistaDBDataAdapter(command)

        da.Fill(ds)
        Return ds

    End Function


    ''' <summary>
    ''' Takes Object so one routine serves both providers; Connection and ExecuteScalar are resolved
    ''' late against whichever command type is passed.
    ''' </summary>
    Public Function RunCommandScalar(ByVal command As Object) As Object

        command.Connection = m_conn.GetMascotDB
        Return command.ExecuteScalar

    End Function

    Public Function RunCommandNonQuery(ByVal command As Object) As Integer

        command.Connection = m_conn.GetMascotDB
        Return command.ExecuteNonQuery

    End Function

    Public Overridable Function AddNew(ByVal record As DaemonDataRecord, ByVal sTable As String) As Integer

        Dim sql As New System.Text.StringBuilder
        sql.AppendFormat("insert into {0} (", sTable)

        ' The column list and the value list come from two passes over the same unchanged
        ' dictionary, which enumerate in the same order, so each value lines up with its column.
        For Each sFieldName As String In record.FieldNames
            sql.AppendFormat("{0}, ", sFieldName)
        Next
        sql.Remove(sql.Length - 2, 2)
        sql.Append(") values (")

        For Each sFieldName As String In record.FieldNames
            Dim sFieldValue As String = record(sFieldName).ToDataBaseValue(m_conn)
            ' On Oracle, a quoted value longer than 4000 characters loses its outer quotes and is
            ' sent as to_nclob pieces of 4000 joined by ||. For example, 9000 characters give
            ' pieces of 4000, 4000 and 1000. Its quotes are doubled in each piece, so that no
            ' doubled quote is split between two pieces.
            If (Len(sFieldValue) > 4002) And (m_conn.DbEngine = MascotDBConnection.eDbEngine.Oracle) Then

                sFieldValue = Mid(sFieldValue, 2, Len(sFieldValue) - 2).Replace("''", "'")
                For i As Integer = 1 To Len(sFieldValue) Step 4000

                    sql.AppendFormat("to_nclob('{0}') || ", Mid(sFieldValue, i, 4000).Replace("'", "''"))

                Next
                ' Removes the final " || " joiner left after the last piece.
                sql.Remove(sql.Length - 4, 4)
                sql.Append(", ")
            Else
                ' Any value starting with a quote, meaning string literals and, on SQL Server,
                ' date literals, gets the N prefix for a Unicode literal; Oracle dates begin with
                ' TO_DATE, and numbers and null have no quote, so they stay unprefixed.
                If ((m_conn.DbEngine = MascotDBConnection.eDbEngine.SQLServer) Or (m_conn.DbEngine = MascotDBConnection.eDbEngine.Oracle)) And (Left(sFieldValue, 1) = "'") Then

                    sql.AppendFormat("N{0}, ", sFieldValue)

                Else
                    sql.AppendFormat("{0}, ", sFieldValue)
                End If
            End If
        Next
        sql.Remove(sql.Length - 2, 2)
        sql.Append(")")

        Dim command As Object
        If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
            command = New VistaDB.Provider.VistaDBCommand(sql.ToString)
        Else
            command = New Odbc.OdbcCommand(sql.ToString)
        End If

        Return RunCommandNonQuery(command)

    End Function

    Public Function Update(ByVal record As DaemonDataRecord, ByVal sTable As String, ByVal ParamArray Keys() As String) As Integer

        ' Key columns are skipped in the SET list and matched only in the WHERE clause; with key
        ' file_number holding 7 the statement ends in where file_number = 7.
        Dim lKeys As New List(Of String)(Keys)

        Dim sql As New System.Text.StringBuilder
        sql.AppendFormat("update {0} set ", sTable)

        For Each sFieldName As String In record.FieldNames
            If lKeys.Contains(sFieldName) = False Then
                Dim sFieldValue As String = record(sFieldName).ToDataBaseValue(m_conn)
                If (Len(sFieldValue) > 4002) And (m_conn.DbEngine = MascotDBConnection.eDbEngine.Oracle) Then
                    sql.AppendFormat("{0} = ", sFieldName)
                    sFieldValue = Mid(sFieldValue, 2, Len(sFieldValue) - 2).Replace("''", "'")
                    For i As Integer = 1 To Len(sFieldValue) Step 4000

                        sql.AppendFormat("to_nclob('{0}') || ", Mid(sFieldValue, i, 4000).Replace("'", "''"))

                    Next
                    sql.Remove(sql.Length - 4, 4)
                    sql.Append(", ")
                Else
                    If ((m_conn.DbEngine = MascotDBConnection.eDbEngine.SQLServer) Or (m_conn.DbEngine = MascotDBConnection.eDbEngine.Oracle)) And (Left(sFieldValue, 1) = "'") Then

                        sql.AppendFormat("{0} = N{1}, ", sFieldName, sFieldValue)

                    Else
                        sql.AppendFormat("{0} = {1}, ", sFieldName, sFieldValue)
                    End If

                End If
            End If
        Next
        sql.Remove(sql.Length - 2, 2)
        sql.Append(" where ")
        For Each sKey As String In lKeys
            sql.AppendFormat("{0} = {1} and ", sKey, record(sKey).ToDataBaseValue(m_conn))
        Next
        ' Drops the trailing " and " (five characters) after the last key.
        sql.Remove(sql.Length - 5, 5)

        Dim command As Object
        If m_conn.DbEngine = MascotDBConnection.eDbEngine.VistaDB Then
            command = New VistaDB.Provider.VistaDBCommand(sql.ToString)
        Else
            command = New Odbc.OdbcCommand(sql.ToString)
        End If

        Dim iResult As Integer = RunCommandNonQuery(command)
        ' Reached only if the statement did not throw, so a failed update leaves the record marked
        ' dirty.
        record.Dirty = False

        Return iResult

    End Function

    ''' <summary>
    ''' Empty by default, in which case the subclass queries add no order-by clause; a set value is
    ''' appended as given.
    ''' </summary>
    Private m_sSortStr As String = ""
    Public Property SortString() As String
        Get
            Return m_sSortStr
        End Get
        Set(ByVal value As String)
            m_sSortStr = value
        End Set
    End Property

    Private m_sClauseStr As String = ""
    Public Property ClauseString() As String
        Get
            Return m_sClauseStr
        End Get
        Set(ByVal value As String)
            m_sClauseStr = value
        End Set
    End Property
End Class
