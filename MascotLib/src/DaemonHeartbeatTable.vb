''' <summary>
''' List of heartbeat rows, one per row returned by the data-access object. Lookups search the
''' loaded list, while single-record writes go to the database alone.
''' </summary>
Public Class DaemonHeartbeatTable

    Inherits System.Collections.Generic.List(Of DaemonHeartbeatRow)

    Implements IDaemonDataSource

    Dim m_Heartbeats As MascotDataAccess.DaemonHeartbeatMethods = Nothing
    Private Const m_ksSource As String = "Mascot_Daemon_Heartbeat"

#Region " Construction "

    Public Sub New(ByRef conn As MascotDataAccess.MascotDBConnection)
        MyBase.New()

        m_Heartbeats = New MascotDataAccess.DaemonHeartbeatMethods(conn)
    End Sub


#End Region

#Region " Methods "

    ''' <summary>
    ''' Returns the first row with that computer name, or Nothing. A Nothing argument matches an
    ''' empty name, because VB string = treats the two as equal.
    ''' </summary>
    Public Function GetComputerName(ByVal sComputerName As String) As DaemonHeartbeatRow
        Dim retval As DaemonHeartbeatRow = Nothing

        For Each heartbeat As DaemonHeartbeatRow In Me
            If heartbeat.computer_name = sComputerName Then
                retval = heartbeat
                Exit For
            End If
        Next

        Return retval
    End Function

    Private Function AddRow(ByVal dr As System.Data.DataRow) As DaemonHeartbeatRow
        Dim daemonheartbeat As DaemonHeartbeatRow = CreateDaemonHeartbeat(dr)
        MyBase.Add(daemonheartbeat)

        Return daemonheartbeat
    End Function

    ''' <summary>
    ''' Dirty = False must stay after the field assignments, because each DaemonHeartbeatRow setter
    ''' sets Dirty to True.
    ''' </summary>
    Private Function CreateDaemonHeartbeat(ByVal dr As System.Data.DataRow) As DaemonHeartbeatRow
        Dim daemonheartbeat As DaemonHeartbeatRow = New DaemonHeartbeatRow
        daemonheartbeat.row_number = MascotDataAccess.DBHelper.GetFieldInteger(dr.Item("row_number"))
        daemonheartbeat.computer_name = MascotDataAccess.DBHelper.GetFieldString(dr.Item("computer_name"))
        daemonheartbeat.last_modified = MascotDataAccess.DBHelper.GetFieldDate(dr.Item("last_modified"))
        daemonheartbeat.Dirty = False

        Return daemonheartbeat
    End Function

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

    Public Function Reload() As Integer Implements IDaemonDataSource.Reload
        ' Cleared before the query, so a failing GetHeartbeats leaves the list empty rather than
        ' holding the old rows.
        MyBase.Clear()

        Dim ds As System.Data.DataSet = Me.m_Heartbeats.GetHeartbeats
        Dim dr As System.Data.DataRow
        For Each dr In ds.Tables(0).Rows
            AddRow(dr)
        Next dr

        Return MyBase.Count
    End Function

    Public Sub Update() Implements IDaemonDataSource.Update

        For Each daemonheartbeat As DaemonHeartbeatRow In Me
            ' Only rows marked Dirty are written.
            If daemonheartbeat.Dirty Then
                m_Heartbeats.Update(daemonheartbeat)
            End If
        Next

    End Sub

    Public Sub Update(ByVal record As MascotDataAccess.DaemonDataRecord) Implements IDaemonDataSource.Update
        ' Writes straight through; the loaded list is not touched.
        m_Heartbeats.Update(record)
    End Sub

    Public Function AddNew(ByVal record As MascotDataAccess.DaemonDataRecord) As Integer Implements IDaemonDataSource.AddNew
        ' No key is generated here, unlike the file table. Whatever the data-access layer returns
        ' is passed back unchanged.
        Return m_Heartbeats.AddNew(record)
    End Function

    Public Sub Delete(ByVal record As MascotDataAccess.DaemonDataRecord) Implements IDaemonDataSource.Delete
        ' Deletes only the stored row; the list keeps it until Reload.
        m_Heartbeats.Delete(record)
    End Sub

    Public Property SortString() As String Implements IDaemonDataSource.SortString
        Get
            SortString = m_Heartbeats.SortString
        End Get
        Set(ByVal Value As String)
            m_Heartbeats.SortString = Value
        End Set
    End Property

    Public Property ClauseString() As String Implements IDaemonDataSource.ClauseString
        Get
            ClauseString = m_Heartbeats.ClauseString
        End Get
        Set(ByVal Value As String)
            m_Heartbeats.ClauseString = Value
        End Set
    End Property

#End Region

End Class
