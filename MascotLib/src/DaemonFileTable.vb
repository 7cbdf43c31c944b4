''' <summary>
''' List of file rows loaded through a data-access object built with the given task ID. Of the
''' methods here, only Reload and DeleteForTaskID change the list contents. Update(record), AddNew
''' and Delete write to the database alone.
''' </summary>
Public Class DaemonFileTable

    Inherits System.Collections.Generic.List(Of DaemonFileRow)

    Implements IDaemonDataSource

    Dim m_FileSet As MascotDataAccess.DaemonFileMethods = Nothing
    Dim m_iTaskID As Integer = 0
    Private Const m_ksSource As String = "Table name"

    ''' <summary>
    ''' Cache of the highest file number handed out. Zero means not yet read, so the next AddNew
    ''' queries the database for the current maximum.
    ''' </summary>
    Dim m_MaxFileNumber As Integer = 0

    Public Sub New(ByRef conn As MascotDataAccess.MascotDBConnection, ByVal iTaskID As Integer)
        MyBase.New()

        m_iTaskID = iTaskID
        m_FileSet = New MascotDataAccess.DaemonFileMethods(conn, m_iTaskID)
    End Sub

    Public Sub New(ByRef conn As MascotDataAccess.MascotDBConnection)
        Me.New(conn, -1)
    End Sub

#Region " Methods "

    ''' <summary>
    ''' Returns the first row whose file_number matches, or Nothing when none does. A row with a
    ''' null file_number makes .Value throw InvalidOperationException.
    ''' </summary>
    Public Function GetFileNumber(ByVal iFileNumber As Integer) As DaemonFileRow
        Dim retval As DaemonFileRow = Nothing

        For Each file As DaemonFileRow In Me
            If file.file_number.Value = iFileNumber Then
                retval = file
                Exit For
            End If
        Next

        Return retval
    End Function

    ''' <summary>
    ''' Returns the first match or Nothing. VB string = treats Nothing and "" as equal, so a Nothing
    ''' argument matches a row with an empty name.
    ''' </summary>
    Public Function GetFileName(ByVal sFileName As String) As DaemonFileRow
        Dim retval As DaemonFileRow = Nothing

        For Each file As DaemonFileRow In Me
            If file.file_name = sFileName Then
                retval = file
                Exit For
            End If
        Next
        Return retval
    End Function

    ''' <summary>
    ''' Queries the database rather than the loaded list, and the row found is not added to the
    ''' list. No row gives Nothing. More than one row throws, so the name and task pair is treated
    ''' as unique.
    ''' </summary>
    Public Function GetFileNameWithTask(ByVal sFileName As String, ByVal iTaskID As Integer) As DaemonFileRow
        Dim retval As DaemonFileRow = Nothing
        Dim ds As DataSet = m_FileSet.GetFileNameWithTask(sFileName, iTaskID)

        Select Case ds.Tables(0).Rows.Count
            Case 0
            Case 1
                retval = CreateDaemonFile(ds.Tables(0).Rows(0))
            Case Else
                Throw New ApplicationException("Too many rows returned from GetFileNameWithTask")
        End Select

        Return retval
    End Function

    Private Function AddRow(ByVal dr As System.Data.DataRow) As DaemonFileRow
        Dim daemonfile As DaemonFileRow = CreateDaemonFile(dr)
        MyBase.Add(daemonfile)
        Return daemonfile
    End Function

    ''' <summary>
    ''' Dirty is assigned last in the initializer so that a freshly loaded row starts clean,
    ''' whatever the setters above do.
    ''' </summary>
    Private Function CreateDaemonFile(ByVal dr As System.Data.DataRow) As DaemonFileRow
        Return New DaemonFileRow With { _
                            .file_number = MascotDataAccess.DBHelper.GetFieldInteger(dr.Item("file_number")), _
                            .task_UID = MascotDataAccess.DBHelper.GetFieldInteger(dr.Item("task_UID")), _
                            .file_name = MascotDataAccess.DBHelper.GetFieldString(dr.Item("file_name")), _
                            .next_action = MascotDataAccess.DBHelper.GetFieldDate(dr.Item("next_action")), _
                            .file_comment = MascotDataAccess.DBHelper.GetFieldString(dr.Item("file_comment")), _
                            .file_size = MascotDataAccess.DBHelper.GetFieldInteger(dr.Item("file_size")), _
                            .size_checked = MascotDataAccess.DBHelper.GetFieldDate(dr.Item("size_checked")), _
                            .intermediate = MascotDataAccess.DBHelper.GetFieldString(dr.Item("intermediate")), _
                            .sample_number = MascotDataAccess.DBHelper.GetFieldInteger(dr.Item("sample_number")), _
                            .mascot_task_id = MascotDataAccess.DBHelper.GetFieldString(dr.Item("mascot_task_id")), _
                            .peak_list = MascotDataAccess.DBHelper.GetFieldString(dr.Item("peak_list")), _
                            .result_number = MascotDataAccess.DBHelper.GetFieldInteger(dr.Item("result_number")), _
                            .Dirty = False}
    End Function

    ''' <summary>
    ''' The database delete runs first, so if it throws, the list is left untouched.
    ''' </summary>
    Public Sub DeleteForTaskID(ByVal iTaskID As Integer)
        m_FileSet.DeleteForTaskID(iTaskID)

        Dim i As Integer = 0
        While (i < Me.Count)
            If Me(i).task_UID.Value = iTaskID Then
                Me.RemoveAt(i)
                ' Step back so the item that shifted into slot i is checked too. For example,
                ' adjacent matches at 3 and 4 are both removed.
                i -= 1
            End If
            i += 1
        End While
    End Sub

#End Region

#Region " IDaemonDataSource interface "

    Public ReadOnly Property Dirty() As Boolean Implements IDaemonDataSource.Dirty
        Get
            Throw New System.NotImplementedException
        End Get
    End Property

    Public ReadOnly Property Source() As String Implements IDaemonDataSource.Source
        Get
            Source = m_ksSource
        End Get
    End Property

    ''' <summary>
    ''' The list is cleared before the query, so a failing GetFiles leaves it empty rather than
    ''' holding the old rows.
    ''' </summary>
    Public Function Reload() As Integer Implements IDaemonDataSource.Reload
        MyBase.Clear()

        Dim ds As System.Data.DataSet = Me.m_FileSet.GetFiles
        Dim dr As System.Data.DataRow
        For Each dr In ds.Tables(0).Rows
            AddRow(dr)
        Next dr
        Return MyBase.Count
    End Function

    Public Sub Update() Implements IDaemonDataSource.Update

        ' Only rows marked Dirty are written. A row with Dirty False is skipped even if its values
        ' differ from the stored ones.
        For Each daemonfile As DaemonFileRow In Me
            If daemonfile.Dirty Then
                m_FileSet.Update(daemonfile)
            End If
        Next

    End Sub

    Public Sub Update(ByVal record As MascotDataAccess.DaemonDataRecord) Implements IDaemonDataSource.Update
        ' Writes the record directly; the loaded list is not changed.
        m_FileSet.Update(record)
    End Sub

    Public Function AddNew(ByVal record As MascotDataAccess.DaemonDataRecord) As Integer Implements IDaemonDataSource.AddNew
        ' File number is the primary key so we have to generate the next number for it by 
        ' getting the current max value and adding one.
        If m_MaxFileNumber = 0 Then
            m_MaxFileNumber = m_FileSet.GetMaxFileNumber
        End If

        Dim iNewKey As Integer = m_MaxFileNumber + 1
        ' DirectCast throws InvalidCastException for anything but a DaemonFileRow, before the key
        ' is used or anything is written.
        DirectCast(record, DaemonFileRow).file_number = iNewKey

        ' Cleared before the insert so that if AddNew throws, the next call re-reads the maximum
        ' instead of reusing a number that was never stored.
        m_MaxFileNumber = 0
        m_FileSet.AddNew(record)
        ' Cached only after a successful insert. For example, a stored maximum of 41 gives key 42,
        ' and the next call then uses 43 without querying.
        m_MaxFileNumber = iNewKey

        Return iNewKey ' Yes - this violates the OO paradigm !
    End Function

    Public Sub Delete(ByVal record As MascotDataAccess.DaemonDataRecord) Implements IDaemonDataSource.Delete
        ' Removes only the stored row; the list keeps it until Reload.
        m_FileSet.Delete(record)
    End Sub

    Public Property SortString() As String Implements IDaemonDataSource.SortString
        Get
            ' Held by the data-access object, not by this list.
            SortString = m_FileSet.SortString
        End Get
        Set(ByVal Value As String)
            m_FileSet.SortString = Value
        End Set
    End Property

    Public Property ClauseString() As String Implements IDaemonDataSource.ClauseString
        Get
            ClauseString = m_FileSet.ClauseString
        End Get
        Set(ByVal Value As String)
            m_FileSet.ClauseString = Value
        End Set
    End Property

#End Region

End Class
