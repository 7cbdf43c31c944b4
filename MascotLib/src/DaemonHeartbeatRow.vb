''' <summary>
''' One heartbeat record. Each setter stores the value, registers a field under the same name with
''' the base record, and sets Dirty. This happens even when the new value equals the old one, so any
''' assignment makes the row eligible for Update.
''' </summary>
Public Class DaemonHeartbeatRow
    Inherits MascotDataAccess.DaemonDataRecord

    Dim m_row_number As Nullable(Of Integer) = Nothing
    Dim m_computer_name As String = Nothing
    Dim m_last_modified As Nullable(Of Date) = Nothing

    Public Property row_number() As Nullable(Of Integer)
        Get
            row_number = m_row_number
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            m_row_number = Value
            MyBase.Field("row_number") = New MascotDataAccess.DaemonDataField(m_row_number, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property computer_name() As String
        Get
            computer_name = m_computer_name
        End Get
        Set(ByVal Value As String)
            m_computer_name = Value
            MyBase.Field("computer_name") = New MascotDataAccess.DaemonDataField(m_computer_name, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

    Public Property last_modified() As Nullable(Of Date)
        Get
            last_modified = m_last_modified
        End Get
        Set(ByVal Value As Nullable(Of Date))
            m_last_modified = Value
            MyBase.Field("last_modified") = New MascotDataAccess.DaemonDataField(m_last_modified, MascotDataAccess.eDaemonDataFieldType.eString)
            MyBase.Dirty = True
        End Set
    End Property

End Class
