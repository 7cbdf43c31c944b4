Option Strict On

Imports MascotDataAccess

''' <summary>
''' Database record for one queued data file. Every column is nullable, so Nothing means the column
''' has no value, not zero or empty.
''' </summary>
Public Class DaemonFileRow
    Inherits DaemonDataRecord

    Dim m_file_number As Integer?
    Dim m_task_UID As Integer?
    Dim m_file_name As String = Nothing
    Dim m_next_action As DateTime?
    Dim m_file_comment As String = Nothing
    Dim m_file_size As Integer?
    Dim m_size_checked As DateTime?
    Dim m_intermediate As String = Nothing
    Dim m_sample_number As Integer?
    Dim m_mascot_task_id As String = Nothing
    Dim m_peak_list As String = Nothing
    Dim m_result_number As Integer?

    ''' <summary>
    ''' Each setter does three steps: it keeps the typed value, stores it in the record's field set
    ''' under the property's own name with its column type, and marks the record dirty. NameOf ties
    ''' the field key to the property name, so renaming a property also renames the key the data
    ''' layer receives.
    ''' </summary>
    Public Property next_action As DateTime?
        Get
            return m_next_action
        End Get
        Set(value As DateTime?)
            m_next_action = value
            Me(NameOf(next_action)) = New DaemonDataField(value,eDaemonDataFieldType.eDate)
            ' Dirty is set even when the new value equals the old one, so any assignment marks the
            ' row as changed.
            Dirty = True
        End Set
    End Property

    Public Property mascot_task_id As String
        Get
            return m_mascot_task_id
        End Get
        Set(value As String)
            m_mascot_task_id = value
            Me(NameOf(mascot_task_id)) = New DaemonDataField(value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property

    Public Property file_number As Integer?
        Get
            return m_file_number
        End Get
        Set(value As Integer?)
            m_file_number = value
            Me(NameOf(file_number)) = New DaemonDataField(value,eDaemonDataFieldType.eInteger)
            Dirty = True
        End Set
    End Property

    Public Property intermediate As String
        Get
            return m_intermediate
        End Get
        Set(value As String)
            m_intermediate = value
            Me(NameOf(intermediate)) = New DaemonDataField(value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property


    Public Property task_UID As Integer?
        Get
            return m_task_UID
        End Get
        Set(value As Integer?)
            m_task_UID = value
            Me(NameOf(task_UID)) = New DaemonDataField(value,eDaemonDataFieldType.eInteger)
            Dirty = True
        End Set
    End Property

    Public Property file_name As String
        Get
            return m_file_name
        End Get
        Set(value As String)
            m_file_name = value
            Me(NameOf(file_name)) = New DaemonDataField(value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property

    ''' <summary>
    ''' file_size is an Integer, so sizes above 2,147,483,647 cannot be held here.
    ''' </summary>
    Public Property file_size As Integer?
        Get
            Return m_file_size
        End Get
        Set(Value As Integer?)
            m_file_size = Value
            Me(NameOf(file_size))=New DaemonDataField(Value,eDaemonDataFieldType.eInteger)
            Dirty = True
        End Set
    End Property

    Public Property size_checked As DateTime?
        Get
            Return m_size_checked
        End Get
        Set(Value As DateTime?)
            m_size_checked = Value
            Me(NameOf(size_checked))=New DaemonDataField(Value,eDaemonDataFieldType.eDate)
            Dirty = True
        End Set
    End Property

    Public Property file_comment As String
        Get
            Return m_file_comment
        End Get
        Set(Value As String)
            m_file_comment = Value
            Me(NameOf(file_comment))=New DaemonDataField(Value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property

    Public Property peak_list As String
        Get
            Return m_peak_list
        End Get
        Set(Value As String)
            m_peak_list = Value
            Me(NameOf(peak_list))=New DaemonDataField(Value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property

    Public Property sample_number As Integer?
        Get
            Return m_sample_number
        End Get
        Set(Value As Integer?)
            m_sample_number = Value
            Me(NameOf(sample_number))=New DaemonDataField(Value,eDaemonDataFieldType.eInteger)
            Dirty = True
        End Set
    End Property

    Public Property result_number As Integer?
        Get
            Return m_result_number
        End Get
        Set(Value As Integer?)
            m_result_number = Value
            Me(NameOf(result_number))=New DaemonDataField(Value,eDaemonDataFieldType.eInteger)
            Dirty = True
        End Set
    End Property
End Class
