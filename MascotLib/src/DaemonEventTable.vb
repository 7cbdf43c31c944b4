Option Strict On
Option Explicit On

Imports System.Data.Odbc
Imports System.Data
Imports MascotDataAccess

''' <summary>
''' Record for one logged event. event_number is the only property exposed as non-nullable.
''' </summary>
Public Class DaemonEventRow
    Inherits DaemonDataRecord
    Dim m_event_number As Integer?
    Dim m_user_name As String = Nothing
    Dim m_computer_name As String = Nothing
    Dim m_event_type As String = Nothing
    Dim m_date_time As DateTime?
    Dim m_task_number As Integer?
    Dim m_task_label As String = Nothing
    Dim m_data_file As String = Nothing
    Dim m_message As String = Nothing

    ''' <summary>
    ''' The getter unwraps the stored value, so reading event_number before it has been assigned
    ''' throws InvalidOperationException.
    ''' </summary>
    Public Property event_number As Integer
        Get
            Return m_event_number.Value
        End Get
        Set(Value As Integer)
            m_event_number = Value
            Me(NameOf(event_number))=new DaemonDataField(Value,eDaemonDataFieldType.eInteger)
            Dirty = True
        End Set
    End Property

    Public Property user_name As String
        Get
            Return m_user_name
        End Get
        Set(Value As String)
            m_user_name = Value
            Me(NameOf(user_name)) = new DaemonDataField(value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property

    Public Property computer_name As String
        Get
            Return m_computer_name
        End Get
        Set(Value As String)
            m_computer_name = Value
            Me(NameOf(computer_name))=New DaemonDataField(Value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property

    Public Property event_type As String
        Get
            Return m_event_type
        End Get
        Set(value As String)
            m_event_type = value
            Me(NameOf(event_type))=New DaemonDataField(Value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property

    Public Property date_time As DateTime?
        Get
            Return m_date_time
        End Get
        Set(Value As DateTime?)
            m_date_time = Value
            Me(NameOf(date_time))=new DaemonDataField(Value,eDaemonDataFieldType.eDate)
            Dirty = True
        End Set
    End Property

    Public Property task_number As Integer?
        Get
            Return m_task_number
        End Get
        Set(Value As Integer?)
            m_task_number = Value
            me(NameOf(task_number))=new DaemonDataField(Value,eDaemonDataFieldType.eInteger)
            Dirty = True
        End Set
    End Property

    Public Property task_label As String
        Get
            Return m_task_label
        End Get
        Set(value As String)

            m_task_label = value
            me(NameOf(task_label))=new DaemonDataField(Value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property

    Public Property data_file As String
        Get
            Return m_data_file
        End Get
        Set(Value As String)
            m_data_file = Value
            Me(NameOf(data_file))=new DaemonDataField(Value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property

    Public Property message As String
        Get
            Return m_message
        End Get
        Set(Value As String)
            m_message = Value
            Me(NameOf(message))=new DaemonDataField(Value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property
End Class

''' <summary>
''' In-memory list of event records for the Mascot_Daemon_Events source. Loading, saving and
''' deleting go through DaemonEventMethods.
''' </summary>
Public Class DaemonEventTable
    Inherits List(Of DaemonEventRow) 
    Implements IDaemonDataSource

    Dim m_Events As DaemonEventMethods = Nothing
    Const m_ksSource As String = "Mascot_Daemon_Events"

    Private Function AddRow(dr As DataRow) As DaemonEventRow
        Dim de As DaemonEventRow = CreateDaemonEvent(dr)
        Add(de)
        Return de
    End Function

    Private Function CreateDaemonEvent(dr As DataRow) As DaemonEventRow
        ' Initializer assignments run in order and every setter sets Dirty, so Dirty = False must
        ' stay last or every freshly loaded row would look changed. The event_number result is
        ' unwrapped with .Value, so a row for which GetFieldInteger yields no value throws here.
        return New DaemonEventRow With{
            .event_number = DBHelper.GetFieldInteger(dr("event_number")).Value,
            .user_name = DBHelper.GetFieldString(dr("user_name")),
            .computer_name = DBHelper.GetFieldString(dr("computer_name")),
            .event_type = DBHelper.GetFieldString(dr("event_type")),
            .date_time = DBHelper.GetFieldDate(dr("date_time")),
            .task_number = DBHelper.GetFieldInteger(dr("task_number")),
            .task_label = DBHelper.GetFieldString(dr("task_label")),
            .data_file = DBHelper.GetFieldString(dr("data_file")),
            .message = DBHelper.GetFieldString(dr("message")),
            .Dirty = False
        }
    End Function

    Public Sub New(ByRef conn As MascotDBConnection)
        m_Events = New DaemonEventMethods(conn)
    End Sub

    ''' <summary>
    ''' True when at least one row is dirty. An empty table is never dirty.
    ''' </summary>
    Public ReadOnly Property Dirty As Boolean Implements IDaemonDataSource.Dirty
        Get
            For Each de As DaemonEventRow In Me
                If de.Dirty Then
                    Return True
                End If
            Next
            Return False
        End Get
    End Property

    Public ReadOnly Property Source As string Implements IDaemonDataSource.Source
        Get
            Return m_ksSource
        End Get
    End Property

    ''' <summary>
    ''' Clears first so rows from an earlier load never mix with the new result. Only the first
    ''' table of the returned DataSet is read, and the return value is the number of rows now held.
    ''' </summary>
    Public Function Reload As Integer Implements IDaemonDataSource.Reload
        Clear
        Dim DS As DataSet = m_Events.GetEvents()
        For Each dr As DataRow in ds.Tables(0).Rows
            AddRow(dr)
        Next
        return Count
    End Function
    ''' <summary>
    ''' Only rows flagged dirty are sent, and their Dirty flags are left as they are.
    ''' </summary>
    Public Sub Update() Implements IDaemonDataSource.Update
        'just update all rows
        For Each de As DaemonEventRow In Me
            If de.Dirty() Then
                m_Events.Update(de)
            End If
        Next
    End Sub
    Public Sub Update(ByVal record As DaemonDataRecord) Implements IDaemonDataSource.Update
        m_Events.Update(record)
    End Sub

    ''' <summary>
    ''' The next event number is one above the current maximum, so a maximum of 41 gives 42. It is
    ''' written into the record before the insert, which also marks the record dirty. The record
    ''' must be a DaemonEventRow or CType throws InvalidCastException. The new record is not added
    ''' to this list.
    ''' </summary>
    Public Function AddNew(ByVal record As DaemonDataRecord) As Integer Implements IDaemonDataSource.AddNew
        Dim iEventID as Integer = m_Events.GetMaxEventNumber+1
        CType(record,DaemonEventRow).event_number = iEventID
        return m_Events.AddNew(record)
    End Function
    Public Sub Delete(ByVal record As DaemonDataRecord) Implements IDaemonDataSource.Delete
        m_Events.Delete(record)
    End Sub


    ''' <summary>
    ''' Sort and filter text are stored on DaemonEventMethods, not in this list. Setting them does
    ''' not change rows already loaded.
    ''' </summary>
    Public Property SortString As String Implements IDaemonDataSource.SortString
        Get
            Return m_Events.SortString
        End Get
        Set(Value As String)
            m_Events.SortString = Value
        End Set
    End Property

    Public Property ClauseString As String Implements IDaemonDataSource.ClauseString
        Get
            Return m_Events.ClauseString
        End Get
        Set(Value As String)
            m_Events.ClauseString = Value
        End Set
    End Property
End Class
