Imports MascotDataAccess

''' <summary>
''' _TryToUpdate, _TryToUpdateRow and _TryToAddNew in Utilities forward straight to Update,
''' Update(record) and AddNew, and pass AddNew's Integer back unchanged.
''' </summary>
Public Interface IDaemonDataSource
    Function Reload() As Integer
    Sub Update()
    Sub Update(ByVal record As DaemonDataRecord)
    Function AddNew(ByVal record As DaemonDataRecord) As Integer
    Sub Delete(ByVal record As DaemonDataRecord)
    ReadOnly Property Source() As String
    ReadOnly Property Dirty() As Boolean
    Property SortString() As String
    Property ClauseString() As String

End Interface
