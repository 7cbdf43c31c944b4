''' <summary>
''' Opens and holds one database connection, native VistaDB or ODBC for every other engine, and
''' reads or records the daemon schema version through it. The constructor opens the connection at
''' once and, for MySQL, reads the session SQL mode to decide whether backslashes in string literals
''' must be doubled. SetDBVersion applies that flag when it builds its insert. GetDBVersion first
''' reads the version table and, if that table is absent, infers an older version from the columns
''' the tasks table has. Close or Dispose release the shared connection object.
''' </summary>
Public Class MascotDBConnection
  Implements IDisposable
  Public Enum eDbEngine
    Access = 0
    SQLserver = 1
    mySQL = 2
    Oracle = 3
    Postgre = 4
    VistaDB = 5
  End Enum

  Public Const CurrentDBVersion As String = "2.5.0.9"

  Private m_sConnectionString As String = ""
  ''' <summary>
  ''' Holds an eDbEngine value as an Integer, and every engine-specific branch compares against it.
  ''' </summary>
  Private m_DbEngine As Integer = 0
  ''' <summary>
  ''' Late-bound so it can hold either a VistaDBConnection or an OdbcConnection, with calls on it
  ''' resolved at run time.
  ''' </summary>
  Private m_conn As Object
  Private m_EscapeBackSlashes As Boolean = False

  Public Sub New(ByVal sConnectionString As String, ByVal iDbEngine As Integer)
    m_sConnectionString = sConnectionString
    m_DbEngine = iDbEngine
    If m_DbEngine = eDbEngine.VistaDB Then
      m_conn = New VistaDB.Provider.VistaDBConnection(m_sConnectionString)
    Else
      m_conn = New Odbc.OdbcConnection(m_sConnectionString)
    End If
    ' Opening here means a failed connect throws from the constructor, and later methods assume an
    ' open connection.
    m_conn.Open()
    If m_DbEngine = eDbEngine.mySQL Then
      Dim cmd As New Odbc.OdbcCommand
      cmd.Connection = m_conn
      cmd.CommandType = CommandType.Text
      cmd.CommandText = "select @@SESSION.sql_mode"
      ' MySQL treats backslash as an escape in string literals unless the session mode includes
      ' NO_BACKSLASH_ESCAPES, so the flag is set only when that mode is absent.
      If CStr(cmd.ExecuteScalar()).Contains("NO_BACKSLASH_ESCAPES") = False Then
        m_EscapeBackSlashes = True
      End If
    End If
  End Sub


  Public Function GetMascotDB() As Object
    Return m_conn
  End Function


  Public ReadOnly Property EscapeBackSlashes() As Boolean
    Get
      Return m_EscapeBackSlashes
    End Get
  End Property


  Public ReadOnly Property DbEngine As Integer
    Get
      Return m_DbEngine
    End Get
  End Property


  ''' <summary>
  ''' Returns a version string, but on an unexpected query error returns that error's message text
  ''' instead, so callers receive both through the same String result.
  ''' </summary>
  Public Function GetDBVersion() As String
    Dim sVersion As String = "0.0"

    Dim bHasMerge As Boolean = False
    Dim bHasAutoPrint As Boolean = False
    Dim bHasActionRequest As Boolean = False
    Dim bHasPreTaskWait As Boolean = False
    Dim bHasFilterFields As Boolean = False

    Try
      Dim reader As Object
      Dim cmd As Object
      Dim dt As DataTable = Nothing
      sVersion = CurrentDBVersion
      If m_DbEngine = eDbEngine.VistaDB Then
        cmd = New VistaDB.Provider.VistaDBCommand
      Else
        cmd = New Odbc.OdbcCommand
      End If
      cmd.Connection = m_conn

      ' Each engine needs its own row-limiting syntax: rownum for Oracle, limit for MySQL and
      ' PostgreSQL, and top for Access, SQL Server and VistaDB.
      If m_DbEngine = eDbEngine.Oracle Then
        cmd.CommandText = "select * from Mascot_Daemon_DB_ver where rownum = 1"
      ElseIf m_DbEngine = eDbEngine.mySQL Or m_DbEngine = eDbEngine.Postgre Then
        cmd.CommandText = "select * from Mascot_Daemon_DB_ver limit 1"
      Else
        cmd.CommandText = "select top 1 * from Mascot_Daemon_DB_ver"
      End If

      Try
        reader = cmd.ExecuteReader()
        reader.Read()
        sVersion = reader("sVersion").ToString
        reader.Close()
        Return sVersion
      Catch exV2 As Exception
        ' 42S02 and 42P01 are the SQLSTATE codes for a missing table, so only that case falls
        ' through to column probing, and any other error message becomes the result.
        If exV2.Message.Contains("[42S02]") _
          Or exV2.Message.Contains("[42P01]") _
          Or exV2.Message.Contains("Table does not exist") Then
          'Proceed with older check
        Else
          Return exV2.Message
        End If
      End Try

      ' Without a version table the schema is at most 2.3, and the result stays "2.3" if every
      ' probed column is present.
      sVersion = "2.3"

      If m_DbEngine = eDbEngine.Oracle Then
        cmd.CommandText = "select * from Mascot_Daemon_Tasks where rownum = 1"
      ElseIf m_DbEngine = eDbEngine.mySQL Or m_DbEngine = eDbEngine.Postgre Then
        cmd.CommandText = "select * from Mascot_Daemon_Tasks limit 1"
      Else
        cmd.CommandText = "select top 1 * from Mascot_Daemon_Tasks"
      End If

      Try
        reader = cmd.ExecuteReader()
      Catch exV23 As Exception
        If exV23.Message.Contains("[42S02]") _
                  Or exV23.Message.Contains("[42P01]") _
                  Or exV23.Message.Contains("Table does not exist") Then
          sVersion = "1.0"
          Return sVersion 'Pre 1.6 database is missing too many changes, just recomend starting a new database
        Else
          Return exV23.Message
        End If
      End Try

      ' Only the result's shape is needed, so no row is read, and column names and nullability
      ' come from the schema table.
      dt = reader.GetSchemaTable()
      reader.Close()
      For Each r As DataRow In dt.Rows
        Select Case r("ColumnName").ToString
          Case "auto_print"
            bHasAutoPrint = True
          Case "action_request"
            bHasActionRequest = True
          Case "pre_task_wait"
            'Check if pre_task_wait allows DBNull data type (added in v1.7)
            bHasPreTaskWait = Convert.ToBoolean(r("AllowDBNull"))
          Case "merge_data_files"
            bHasMerge = True
          Case "filter_fields"
            bHasFilterFields = True
          Case Else

        End Select
      Next

      ' Checks run oldest first, so the first missing feature decides: for example, auto_print and
      ' a nullable pre_task_wait present but no action_request gives "1.9".
      If bHasAutoPrint = False Then
        'no autoprint column means this is 1.6 database
        sVersion = "1.6"
      ElseIf bHasPreTaskWait = False Then
        'no pre_task_wait column allows null means this is 1.7
        sVersion = "1.7"
      ElseIf bHasActionRequest = False Then
        'no action_request column means this is 1.9
        sVersion = "1.9"
      ElseIf bHasMerge = False Then
        sVersion = "2.0.5"
      ElseIf bHasFilterFields = False Then
        sVersion = "2.2.x"
      End If

    Catch ex As Exception
      ' Any other failure, such as a reader left unset, reports "1.0".
      sVersion = "1.0"
    End Try

    Return sVersion
  End Function

  ''' <summary>
  ''' Replaces every row of the version table with one row holding sVersion, and the delete and
  ''' insert run as separate commands, so a failed insert leaves the table empty.
  ''' </summary>
  Public Sub SetDBVersion(ByVal sVersion As String)
    Dim cmd As Object
    If m_DbEngine = eDbEngine.VistaDB Then
      cmd = New VistaDB.Provider.VistaDBCommand
    Else
      cmd = New Odbc.OdbcCommand
    End If
    cmd.Connection = m_conn
    cmd.CommandText = "delete from Mascot_Daemon_DB_ver"
    Try
      cmd.ExecuteNonQuery()
    Catch ex As Exception
      Throw New ApplicationException(String.Format("Failed to delete existing data when setting database version to {0}", sVersion), ex)
    End Try

    ' Doubling single quotes, and backslashes when MySQL needs it, keeps the value one literal
    ' once formatted into the SQL text.
    Dim sValue As String = Replace(sVersion, "'", "''")
    If m_EscapeBackSlashes Then
      sValue = Replace(sValue, "\", "\\")
    End If
    cmd.CommandText = String.Format("insert into Mascot_Daemon_DB_ver(sVersion) values ('{0}')", sValue)
    Try
      cmd.ExecuteNonQuery()
    Catch ex As Exception
      Throw New ApplicationException(String.Format("Failed to set database version to {0}", sVersion), ex)
    End Try
  End Sub


  Public Sub Close()
    m_conn.Close()
    m_conn = Nothing
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    ' Skips closing when Close already ran, since Close sets m_conn to Nothing.
    If m_conn IsNot Nothing Then
      m_conn.Close()
    End If
    m_conn = Nothing
  End Sub

End Class
