''' <summary>
''' Parameter sets, loaded from the database into a list. Changes are written back row by row, and
''' only for rows marked dirty.
''' </summary>
Public Class DaemonParamsTable
    Inherits List(Of DaemonParamsRow)
    Implements IDaemonDataSource
    Private m_ParameterSet As MascotDataAccess.DaemonParamsMethods = Nothing
    Private Const m_ksSource As String = "Mascot_Daemon_Parameters"
    Public Sub New(ByRef conn As MascotDataAccess.MascotDBConnection)
        'create an object to wrap the data set in
        m_ParameterSet = New MascotDataAccess.DaemonParamsMethods(conn)
    End Sub
    ''' <summary>
    ''' Queries the database on each call rather than searching this list, and the row returned is
    ''' not added to the list. Zero rows gives Nothing; more than one row throws.
    ''' </summary>
    Public Overloads Function GetParameterSetWithLabel(ByVal sLabel As String) As DaemonParamsRow
        GetParameterSetWithLabel = Nothing
        Dim ds As DataSet = m_ParameterSet.GetParameter(sLabel)
        Dim iCount As Integer
        iCount = ds.Tables(0).Rows.Count
        If (iCount <> 0) Then
            If (iCount = 1) Then
                'found one
                GetParameterSetWithLabel = CreateParameter(ds.Tables(0).Rows(0))
            Else
                Throw New ApplicationException("Too many rows returned from GetParameterSetWithlabel")
            End If
        End If
    End Function
    Private Function AddRow(ByVal dr As DataRow) As DaemonParamsRow
        AddRow = CreateParameter(dr)
        MyBase.Add(AddRow)
    End Function
    Private Function CreateParameter(ByVal dr As DataRow) As DaemonParamsRow
        Dim PR As DaemonParamsRow
        PR = New DaemonParamsRow
        With PR
            .parameter_set_label = MascotDataAccess.DBHelper.GetFieldString(dr("parameter_set_label"))
            .COM = MascotDataAccess.DBHelper.GetFieldString(dr("COM"))
            .SEG = MascotDataAccess.DBHelper.GetFieldSingle(dr("SEG"))
            .TOL = MascotDataAccess.DBHelper.GetFieldSingle(dr("TOL"))
            .TOLU = MascotDataAccess.DBHelper.GetFieldString(dr("TOLU"))
            .ITOL = MascotDataAccess.DBHelper.GetFieldSingle(dr("ITOL"))
            .ITOLU = MascotDataAccess.DBHelper.GetFieldString(dr("ITOLU"))
            .PFA = MascotDataAccess.DBHelper.GetFieldInteger(dr("PFA"))
            .DB = MascotDataAccess.DBHelper.GetFieldString(dr("DB"))
            .MODS = MascotDataAccess.DBHelper.GetFieldString(dr("MODS"))
            .MASS = MascotDataAccess.DBHelper.GetFieldString(dr("MASS"))
            .CLE = MascotDataAccess.DBHelper.GetFieldString(dr("CLE"))
            .SEARCH = MascotDataAccess.DBHelper.GetFieldString(dr("SEARCH"))
            .USERNAME = MascotDataAccess.DBHelper.GetFieldString(dr("USERNAME"))
            .USEREMAIL = MascotDataAccess.DBHelper.GetFieldString(dr("USEREMAIL"))
            .CHARGE = MascotDataAccess.DBHelper.GetFieldString(dr("CHARGE"))
            .REPORT = MascotDataAccess.DBHelper.GetFieldInteger(dr("REPORT"))
            .OVERVIEW = MascotDataAccess.DBHelper.GetFieldString(dr("OVERVIEW"))
            .FORMAT = MascotDataAccess.DBHelper.GetFieldString(dr("FORMAT"))
            .IT_MODS = MascotDataAccess.DBHelper.GetFieldString(dr("IT_MODS"))
            .PRECURSOR = MascotDataAccess.DBHelper.GetFieldSingle(dr("PRECURSOR"))
            .TAXONOMY = MascotDataAccess.DBHelper.GetFieldString(dr("TAXONOMY"))
            .REPTYPE = MascotDataAccess.DBHelper.GetFieldString(dr("REPTYPE"))
            .ICAT = MascotDataAccess.DBHelper.GetFieldString(dr("ICAT"))
            .INSTRUMENT = MascotDataAccess.DBHelper.GetFieldString(dr("INSTRUMENT"))
            .QUANTITATION = MascotDataAccess.DBHelper.GetFieldString(dr("QUANTITATION"))
            .CROSSLINKING = MascotDataAccess.DBHelper.GetFieldString(dr("CROSSLINKING"))
            .PEP_ISOTOPE_ERROR = MascotDataAccess.DBHelper.GetFieldInteger(dr("PEP_ISOTOPE_ERROR"))
            .DECOY = MascotDataAccess.DBHelper.GetFieldString(dr("DECOY"))
            .ERRORTOLERANT = MascotDataAccess.DBHelper.GetFieldString(dr("ERRORTOLERANT"))
            .TARGET_FDR_PERCENT = MascotDataAccess.DBHelper.GetFieldString(dr("TARGET_FDR_PERCENT"))
            .ET_CLASSIFICATIONS = MascotDataAccess.DBHelper.GetFieldString(dr("ET_CLASSIFICATIONS"))
            .PERCOLATE = MascotDataAccess.DBHelper.GetFieldString(dr("PERCOLATE"))
            .ML_ADAPTER_PARAM = MascotDataAccess.DBHelper.GetFieldString(dr("ML_ADAPTER_PARAM"))
            .last_modified = MascotDataAccess.DBHelper.GetFieldDate(dr("last_modified"))
            ' These columns are present only in some result sets, and reading a missing column
            ' through the DataRow indexer throws ArgumentException. Only msuser_name is tested, so
            ' msgroup_name and mascot_server must always come with it.
            If dr.Table.Columns.Contains("msuser_name") Then
                .msm_user_name = MascotDataAccess.DBHelper.GetFieldString(dr("msuser_name"))
                .msm_group_name = MascotDataAccess.DBHelper.GetFieldString(dr("msgroup_name"))
                .mascot_server = MascotDataAccess.DBHelper.GetFieldString(dr("mascot_server"))
            End If
        End With
        ' Clear the flag after filling so a freshly read row does not count as changed; Update and
        ' Dirty act only on rows with the flag set.
        PR.Dirty = False
        CreateParameter = PR
    End Function
    ''' <summary>Updates all dirty rows
    ''' </summary>
    Public Sub Update() Implements IDaemonDataSource.Update
        'update all dirty data items in this collection
        For Each p As DaemonParamsRow In Me
            ' Only changed rows are written; the flag is not cleared here, so a second call writes
            ' them again.
            If p.Dirty Then
                'update
                m_ParameterSet.Update(p)
            End If
        Next p
    End Sub
#Region "Implement IDaemonDataSource"


    Public ReadOnly Property Source As String Implements IDaemonDataSource.Source
        Get
            Return m_ksSource
        End Get
    End Property

    Public Function Reload() As Integer Implements IDaemonDataSource.Reload
        ' Clearing first keeps repeated reloads from duplicating rows; any unsaved changes in the
        ' dropped rows are lost.
        Me.Clear()
        Dim ds As System.Data.DataSet = m_ParameterSet.GetParameters
        Dim dr As DataRow
        For Each dr In ds.Tables(0).Rows
            Me.AddRow(dr)
        Next dr
        Return Me.Count
    End Function


    Public Sub Update(ByVal record As MascotDataAccess.DaemonDataRecord) Implements IDaemonDataSource.Update
        ' Writes the record whatever its Dirty flag, and does not touch any copy held in this
        ' list.
        m_ParameterSet.Update(record)
    End Sub

    Public Function AddNew(ByVal record As MascotDataAccess.DaemonDataRecord) As Integer Implements IDaemonDataSource.AddNew
        m_ParameterSet.AddNew(record)
        ' Always returns 0 whatever the data layer did, and the record is not added to this list.
        Return 0
    End Function

    Public Sub Delete(ByVal record As MascotDataAccess.DaemonDataRecord) Implements IDaemonDataSource.Delete
        ' Removes the record from the store only; this list keeps the row until the next reload.
        m_ParameterSet.Delete(record)
    End Sub

    Public ReadOnly Property Dirty As Boolean Implements IDaemonDataSource.Dirty
        Get
            ' Returns True as soon as one row is dirty; an empty list gives False.
            For Each p As DaemonParamsRow In Me
                If (p.Dirty) Then
                    Return True
                End If
            Next p
            Return False
        End Get
    End Property
    ''' <summary>
    ''' The sort and clause strings are kept on the data-layer object, not in this list.
    ''' </summary>
    Public Property SortString() As String Implements IDaemonDataSource.SortString
        Get
            Return m_ParameterSet.SortString
        End Get
        Set(value As String)
            m_ParameterSet.SortString = value
        End Set
    End Property

    Public Property ClauseString As String Implements IDaemonDataSource.ClauseString
        Get
            Return m_ParameterSet.ClauseString
        End Get
        Set(value As String)
            m_ParameterSet.ClauseString = value
        End Set
    End Property

#End Region

End Class
#Region "DaemonResults"
''' <summary>
''' One search result. Each setter keeps the value, stores it again as a typed field under its
''' column name, and marks the row dirty. Field names must match the column names read in
''' CreateDaemonResult.
''' </summary>
Public Class DaemonResultRow
    Inherits MascotDataAccess.DaemonDataRecord
    ''' <summary>
    ''' Every field starts as Nothing, so a value never set stays distinct from 0 or an empty
    ''' string.
    ''' </summary>
    Private m_result_number As Integer? = Nothing
    Private m_task_UID As Integer? = Nothing
    Private m_accession As String = Nothing
    Private m_hit_mass As Integer? = Nothing
    Private m_hit_score As Integer? = Nothing
    Private m_title_text As String = Nothing
    Private m_seq_database As String = Nothing
    Private m_input_data_file As String = Nothing
    Private m_result_url As String = Nothing
    Private m_submitted As Date? = Nothing
    Private m_returned As Date? = Nothing
    Private m_result_comment As String = Nothing
    Private m_auto_print As Boolean? = Nothing
    Private m_distiller_project As String = Nothing
    Private m_event_log_message As String = Nothing
    Private m_mascot_task_id As String = Nothing

    Public Property result_number() As Integer?
        Get
            result_number = m_result_number
        End Get
        Set(ByVal Value As Integer?)
            'update this object
            m_result_number = Value
            ' The key must equal the database column name, and the type tag must match the
            ' property type: eInteger for Integer?.
            Me.Field("result_number") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eInteger)
            Me.Dirty = True
        End Set
    End Property

    Public Property task_UID() As Integer?
        Get
            task_UID = m_task_UID
        End Get
        Set(ByVal Value As Integer?)
            'update this object
            m_task_UID = Value
            Me.Field("task_UID") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eInteger)
            Me.Dirty = True
        End Set
    End Property

    Public Property accession() As String
        Get
            accession = m_accession
        End Get
        Set(ByVal Value As String)
            'update this object
            m_accession = Value
            Me.Field("accession") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eString)
            Me.Dirty = True
        End Set
    End Property

    Public Property hit_mass() As Integer?
        Get
            hit_mass = m_hit_mass
        End Get
        Set(ByVal Value As Integer?)
            'update this object
            m_hit_mass = Value
            Me.Field("hit_mass") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eInteger)
            Me.Dirty = True
        End Set
    End Property

    Public Property hit_score() As Integer?
        Get
            hit_score = m_hit_score
        End Get
        Set(ByVal Value As Integer?)
            'update this object
            m_hit_score = Value
            Me.Field("hit_score") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eInteger)
            Me.Dirty = True
        End Set
    End Property

    Public Property title_text() As String
        Get
            title_text = m_title_text
        End Get
        Set(ByVal Value As String)
            'update this object
            m_title_text = Value
            Me.Field("title_text") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eString)
            Me.Dirty = True
        End Set
    End Property

    Public Property seq_database() As String
        Get
            seq_database = m_seq_database
        End Get
        Set(ByVal Value As String)
            'update this object
            m_seq_database = Value
            Me.Field("seq_database") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eString)
            Me.Dirty = True
        End Set
    End Property

    Public Property input_data_file() As String
        Get
            input_data_file = m_input_data_file
        End Get
        Set(ByVal Value As String)
            'update this object
            m_input_data_file = Value
            Me.Field("input_data_file") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eString)
            Me.Dirty = True
        End Set
    End Property

    Public Property result_url() As String
        Get
            result_url = m_result_url
        End Get
        Set(ByVal Value As String)
            'update this object
            m_result_url = Value
            Me.Field("result_url") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eString)
            Me.Dirty = True
        End Set
    End Property

    Public Property submitted() As Date?
        Get
            submitted = m_submitted
        End Get
        Set(ByVal Value As Date?)
            'update this object
            m_submitted = Value
            Me.Field("submitted") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eDate)
            Me.Dirty = True
        End Set
    End Property

    Public Property returned() As Date?
        Get
            returned = m_returned
        End Get
        Set(ByVal Value As Date?)
            'update this object
            m_returned = Value
            Me.Field("returned") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eDate)
            Me.Dirty = True
        End Set
    End Property

    Public Property result_comment() As String
        Get
            result_comment = m_result_comment
        End Get
        Set(ByVal Value As String)
            'update this object
            m_result_comment = Value
            Me.Field("result_comment") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eString)
            Me.Dirty = True
        End Set
    End Property

    Public Property auto_print() As Boolean?
        Get
            auto_print = m_auto_print
        End Get
        Set(ByVal Value As Boolean?)
            'update this object
            m_auto_print = Value
            Me.Field("auto_print") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eBoolean)
            Me.Dirty = True
        End Set
    End Property

    Public Property distiller_project() As String
        Get
            distiller_project = m_distiller_project
        End Get
        Set(ByVal Value As String)
            'update this object
            m_distiller_project = Value
            Me.Field("distiller_project") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eString)
            Me.Dirty = True
        End Set
    End Property

    Public Property event_log_message() As String
        Get
            event_log_message = m_event_log_message
        End Get
        Set(ByVal Value As String)
            'update this object
            m_event_log_message = Value
            Me.Field("event_log_message") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eString)
            Me.Dirty = True
        End Set
    End Property
    Public Property mascot_task_id() As String
        Get
            mascot_task_id = m_mascot_task_id
        End Get
        Set(ByVal Value As String)
            'update this object
            m_mascot_task_id = Value
            Me.Field("mascot_task_id") = _
                    New MascotDataAccess.DaemonDataField(Value, MascotDataAccess.eDaemonDataFieldType.eString)
            Me.Dirty = True
        End Set
    End Property

End Class

''' <summary>
''' Search results, loaded either all at once or for one task. New results are numbered from the
''' stored maximum.
''' </summary>
Public Class DaemonResultTable
    Inherits List(Of DaemonResultRow)
    Implements IDaemonDataSource

    Private m_Results As MascotDataAccess.DaemonResultMethods = Nothing
    Private Const m_ksSource As String = "Mascot_Daemon_Results"

    Public Sub New(ByRef conn As MascotDataAccess.MascotDBConnection)
        'create an object to wrap the data set in
        m_Results = New MascotDataAccess.DaemonResultMethods(conn)
    End Sub
    Public Overloads Function LoadResultsForTask(ByVal iTaskID As Integer) As Integer
        ' Replaces the whole list with only this task's results, dropping any unsaved changes in
        ' the old rows.
        Me.Clear()
        Dim ds As DataSet = m_Results.GetResultsForTask(iTaskID)
        Dim dr As DataRow
        For Each dr In ds.Tables(0).Rows
            Me.AddRow(dr)
        Next dr
        Return Me.Count
    End Function
    Private Function AddRow(ByVal dr As DataRow) As DaemonResultRow
        AddRow = CreateDaemonResult(dr)
        MyBase.Add(AddRow)
    End Function
    Private Function CreateDaemonResult(ByVal dr As DataRow) As DaemonResultRow
        Dim RR As DaemonResultRow
        RR = New DaemonResultRow
        With RR
            .result_number = MascotDataAccess.DBHelper.GetFieldInteger(dr("result_number"))
            .task_UID = MascotDataAccess.DBHelper.GetFieldInteger(dr("task_UID"))
            .accession = MascotDataAccess.DBHelper.GetFieldString(dr("accession"))
            .hit_mass = MascotDataAccess.DBHelper.GetFieldInteger(dr("hit_mass"))
            .hit_score = MascotDataAccess.DBHelper.GetFieldInteger(dr("hit_score"))
            .title_text = MascotDataAccess.DBHelper.GetFieldString(dr("title_text"))
            .seq_database = MascotDataAccess.DBHelper.GetFieldString(dr("seq_database"))
            .input_data_file = MascotDataAccess.DBHelper.GetFieldString(dr("input_data_file"))
            .result_url = MascotDataAccess.DBHelper.GetFieldString(dr("result_url"))
            .submitted = MascotDataAccess.DBHelper.GetFieldDate(dr("submitted"))
            .returned = MascotDataAccess.DBHelper.GetFieldDate(dr("returned"))
            .result_comment = MascotDataAccess.DBHelper.GetFieldString(dr("result_comment"))
            .auto_print = MascotDataAccess.DBHelper.GetFieldBoolean(dr("auto_print"))
            .distiller_project = MascotDataAccess.DBHelper.GetFieldString(dr("distiller_project"))
            .event_log_message = MascotDataAccess.DBHelper.GetFieldString(dr("event_log_message"))
            .mascot_task_id = MascotDataAccess.DBHelper.GetFieldString(dr("mascot_task_id"))
            ' This must stay last, because every property setter above sets Dirty to True.
            .Dirty = False
        End With
        CreateDaemonResult = RR
    End Function
    ''' <summary>
    ''' Queries the database on each call rather than searching this list, and the row returned is
    ''' not added to the list. Zero rows gives Nothing; more than one row throws.
    ''' </summary>
    Public Overloads Function GetResultNumber(ByVal iResultNumber As Integer) As DaemonResultRow
        GetResultNumber = Nothing
        Dim ds As DataSet = m_Results.GetResultNumber(iResultNumber)
        Dim iCount As Integer
        iCount = ds.Tables(0).Rows.Count
        If (iCount <> 0) Then
            If (iCount = 1) Then
                'found one
                GetResultNumber = CreateDaemonResult(ds.Tables(0).Rows(0))
            Else
                Throw New ApplicationException("Too many rows returned from GetResult")
            End If
        End If
    End Function
    ''' <summary>Deletes all results for a given task id
    ''' </summary>
    ''' <param name="iTaskID">Task id to delete results for</param>
    ''' <remarks></remarks>
    Public Sub DeleteForTaskID(ByVal iTaskID As Integer)
        ' Rows are deleted from the database first and from this list second. If the database call
        ' throws, the list is left untouched.
        m_Results.DeleteForTaskID(iTaskID)
        Dim i As Integer
        i = 0
        Do While i < Me.Count
            ' Walk by index because items are removed during the loop; a For Each over the list
            ' would throw once the list changes.
            If Me.Item(i).task_UID.Value = iTaskID Then
                Me.RemoveAt(i)
                ' RemoveAt shifts the next item down into slot i, so step back one to test that
                ' slot again. For example, removing slot 2 of 5 moves the old slot 3 into slot 2.
                i = i - 1
            End If
            i = i + 1
        Loop

    End Sub


    ''' <summary>Not implemented for this data type</summary>
    ''' <returns>Not Implemented</returns>
    Public ReadOnly Property Dirty As Boolean Implements IDaemonDataSource.Dirty
        Get
            ' Callers going through IDaemonDataSource must not read Dirty on this table; check the
            ' rows' own Dirty flags instead.
            Throw New NotImplementedException()
        End Get
    End Property
    Public ReadOnly Property Source As String Implements IDaemonDataSource.Source
        Get
            Return m_ksSource
        End Get
    End Property

    Public Function Reload() As Integer Implements IDaemonDataSource.Reload
        ' Clearing first keeps repeated reloads from duplicating rows; any unsaved changes in the
        ' dropped rows are lost.
        Me.Clear()
        Dim ds As System.Data.DataSet = m_Results.GetResults
        Dim dr As DataRow
        For Each dr In ds.Tables(0).Rows
            Me.AddRow(dr)
        Next dr
        Return Me.Count
    End Function

    ''' <summary>Loops thorugh all rows of this table
    '''    and updates any dirty data found
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Update() Implements IDaemonDataSource.Update
        'update all dirty data items in this collection
        For Each r As DaemonResultRow In Me
            ' Only changed rows are written; the flag is not cleared here, so a second call writes
            ' them again.
            If r.Dirty Then
                'update
                m_Results.Update(r)
            End If
        Next r
    End Sub


    Public Sub Update(ByVal record As MascotDataAccess.DaemonDataRecord) Implements IDaemonDataSource.Update
        ' Writes the record whatever its Dirty flag, and does not touch any copy held in this
        ' list.
        m_Results.Update(record)
    End Sub

    Public Function AddNew(ByVal record As MascotDataAccess.DaemonDataRecord) As Integer Implements IDaemonDataSource.AddNew
        'find the max reslt number and add 1 to it
        Dim iResult As Integer
        ' The next number comes from the stored maximum, not from this list, so results that were
        ' never loaded still count. For example, a stored maximum of 41 gives 42.
        iResult = m_Results.GetMaxResultNumber() + 1
        ' The record must be a DaemonResultRow or CType throws InvalidCastException. Going through
        ' the property also refreshes the Field entry and marks the record dirty before it is
        ' written.
        CType(record, DaemonResultRow).result_number = iResult
        ' The new record is not added to this list; call Reload or LoadResultsForTask to see it
        ' here.
        Return m_Results.AddNew(record)
    End Function

    Public Sub Delete(ByVal record As MascotDataAccess.DaemonDataRecord) Implements IDaemonDataSource.Delete
        ' Removes the record from the store only; this list keeps the row until the next reload.
        m_Results.Delete(record)
    End Sub


    ''' <summary>
    ''' The sort and clause strings are kept on the data-layer object, not in this list.
    ''' </summary>
    Public Property SortString() As String Implements IDaemonDataSource.SortString
        Get
            Return m_Results.SortString
        End Get
        Set(value As String)
            m_Results.SortString = value
        End Set
    End Property

    Public Property ClauseString As String Implements IDaemonDataSource.ClauseString
        Get
            Return m_Results.ClauseString
        End Get
        Set(value As String)
            m_Results.ClauseString = value
        End Set
    End Property
End Class
#End Region
