Imports MascotDataAccess

''' <summary>
''' Record holding only a file name. Setting it stores a String field and marks the record dirty.
''' </summary>
Public Class DaemonAnalysis
    Inherits DaemonDataRecord
    Dim m_file_name As String = Nothing
    Public Property file_name As String
        Get
            Return m_file_name
        End Get
        Set(value As String)
            m_file_name = value
            Me(NameOf(file_name))=New DaemonDataField(Value,eDaemonDataFieldType.eString)
            Dirty = True
        End Set
    End Property

End Class
