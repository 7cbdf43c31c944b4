' Prepares a task for upload to the search server. Housekeeping checks that the task's parameter
' set exists and passes ValidateUpload, has MakeUpload build the multipart form header, and then
' checks the merge and import-filter settings. Parameters come either from a KEY=VALUE file named
' by parameter_set or from the database row with that label, as g_bparametersFromFile selects, and
' ValidateUpload and MakeUpload each read the set again on their own. ValidateUpload must run
' before the merge check because it stores sSearchParam. MakeUpload leaves the header in
' strMimeProto and also fills quant_method and tagged_search_title.
Imports System.Globalization
Imports System.ServiceProcess
Imports System.TimeSpan
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Xml
Imports System.Threading
Imports System.Runtime.Remoting
Imports System.Configuration
Imports System.Text
Imports System.Security.Cryptography
Imports System.Math
Imports MascotLib
Imports MascotLib.Utilities
Imports MascotLib.PreferenceStore
Imports MascotDataAccess
Imports MascotDaemonLib
Imports quasanix.mascot_daemon

Partial Friend Class clsJob

    ''' <summary>
    ''' Returns True when the task is ready to upload and False when a check fails. On failures
    ''' caused by configuration it calls PauseTask before returning False, so no further attempts
    ''' are made. The function has no declared type, so its result is an Object.
    ''' </summary>
    Protected Function Housekeeping()

        Try

            Console.WriteLine(CStr(Now) & " " & CStr(uID) & " Enter Housekeeping")

            ' Create tags for this Job instance
            MakeTags()

            ' Validate existence of parameter set
            Dim bOK As Boolean = False
            ' parameter_set is a file path when g_bparametersFromFile is set and a database label
            ' otherwise. Either way, bOK only records that the set exists, not that its contents
            ' are usable.
            If g_bparametersFromFile Then
                If File.Exists(parameter_set) Then
                    bOK = True
                End If
            Else
                Using oConn As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                    Dim oParamsTable As New DaemonParamsTable(oConn)
                    bOK = (oParamsTable.GetParameterSetWithLabel(parameter_set) IsNot Nothing)
                End Using
            End If

            ' Validate task parameters
            If bOK Then
                ' Check that the parameter set is valid
                If Not ValidateUpload() Then
                    ' Can't do much to fix broken parameters, so just pause the task
                    ' so no more attempts will be made.
                    PauseTask()
                    ' ValidateUpload has already logged the reason for the failure. Returning here
                    ' skips MakeUpload, so strMimeProto is not rebuilt from an invalid set.
                    Return False
                End If

                ' Create base header for upload
                MakeUpload()
            Else
                ' The message includes the set's name or path, so the user can see which reference
                ' is broken.
                g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", _
                "(MDS1146) Parameter set (" & parameter_set & ") not found", False)

                ' If the parameter set can't be found, pause the task
                PauseTask()
                Return False
            End If

            ' Look up data file child table to see if this task is set to
            ' merge data files. Only relevant for MS/MS searches
            Using oConn As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                ' Reload is called before Count is read, so the count reflects the rows the table
                ' holds for this uID at that moment.
                Dim oFiles As DaemonFileTable = New DaemonFileTable(oConn, uID)
                oFiles.Reload()
                ' merge_data_files is only ever cleared here, never set. Monitor and follower
                ' schedules, or fewer than two files (one file gives Count 1), turn merging off
                ' whatever its stored value was. Or evaluates all three conditions.
                If my_schedule_type = "monitor" Or _
                   my_schedule_type = "follower" Or _
                   oFiles.Count < 2 Then
                    merge_data_files = False
                End If
            End Using

            ' sSearchParam was just stored by ValidateUpload from the SEARCH parameter; if the set
            ' had no SEARCH key, it keeps its earlier value. Merging passes only for MIS, compared
            ' upper-cased.
            If (merge_data_files) And (UCase(sSearchParam) <> "MIS") Then
                g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", _
                    "(MDS1147) Data files can only be merged for MS/MS search", False)

                ' It is the user's fault for this inconsistant configuration,
                ' so pause the task so no more attempts are made, and we are
                ' not inundated with messages telling the user they are doing
                ' it wrong.
                PauseTask()
                Return False
            End If

            ' Pre-process the filter fields
            If (import_filter <> "") And (import_filter <> "--- None ---") And (import_filter <> "Mascot Distiller") Then
                ' import_filter_path is looked up in the global preferences using the filter name
                ' as the key. The utility XML and its schema are both taken from the folder in the
                ' AppDataPath preference.
                Using oPreferenceStore As New PreferenceStore(PreferenceStore.eArea.eGlobal, "Preferences", False)
                    import_filter_path = CType(oPreferenceStore.GetValue(import_filter), String)
                    oUtilXmlAccess = New UtilXmlAccess(Path.Combine(CType(oPreferenceStore.GetValue("AppDataPath"), String), "daemon_di_utils.xml"),
                                                       Path.Combine(CType(oPreferenceStore.GetValue("AppDataPath"), String), "daemon_di_utils_1.xsd")
                    )
                End Using

                ' HtmlDecode turns entities such as &lt; back into characters, so the text can be
                ' written as XML. An empty value skips decoding and is written as it is.
                If filter_fields <> "" Then
                    filter_fields = System.Net.WebUtility.HtmlDecode(filter_fields)
                End If

                ' oUtilXmlAccess is a field, so the object built above stays available to other
                ' members of the class after this call.
                oUtilXmlAccess.SetUtilityOuterXML(import_filter, filter_fields)

            End If

            ' successful completion of housekeeping
            Return True

        Catch ex As Exception

            ' The Catch fills Err, so Err.Number and Err.Description describe ex. Unlike the
            ' configuration failures above, an exception does not pause the task.
            Dim sLogMessage As String = "(MDS1014) " & CStr(Err.Number) & ": " & Err.Description
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", sLogMessage, False)

        End Try

    End Function

    ''' <summary>
    ''' Loads the parameter set into a dictionary keyed by upper-case names and reads database types
    ''' from server.dat. It then rejects a spectral library search combined with decoy, PMF, error
    ''' tolerant or average-mass settings. It returns False after logging on any rejection or
    ''' exception, and True otherwise.
    ''' </summary>
    Protected Function ValidateUpload()

        ' Form data will be stored here
        Dim params As New Dictionary(Of String, String)
        ' Database names from server.dat, grouped by the type code on their line. Only the
        ' spectral library list affects the checks below.
        Dim allMSDBS As New List(Of String)
        Dim allMaxProDBS As New List(Of String)
        Dim allSpectralLibDBS As New List(Of String)

        Try

            If g_bparametersFromFile Then
                ' Each line is split at its first '=' only, so 'COM=a=b' gives key COM and value
                ' 'a=b'. Lines without '=' give one element and are ignored. Keys are upper-cased,
                ' and a later line with the same key overwrites the earlier value.
                Using sr As New StreamReader(parameter_set)
                    ' Split each line at the "=" symbol, max 2 split, rest of line may be "="
                    Dim keyValue() As String
                    While Not sr.EndOfStream
                        keyValue = sr.ReadLine.Split("=".ToCharArray, 2)
                        If IsArray(keyValue) AndAlso keyValue.Length = 2 Then
                            If params.ContainsKey(UCase(keyValue(0))) Then
                                params(UCase(keyValue(0))) = keyValue(1)
                            Else
                                params.Add(UCase(keyValue(0)), keyValue(1))
                            End If
                        End If
                    End While
                End Using
            Else
                ' Add form data to the dictionary
                Using oConn As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                    Dim oParamsTable As New DaemonParamsTable(oConn)
                    Dim oParamSet As DaemonParamsRow = oParamsTable.GetParameterSetWithLabel(parameter_set)

                    If oParamSet IsNot Nothing Then
                        With oParamSet

                            Dim fieldName As String
                            Dim fieldValue As Object

                            ' Fields whose Value is Nothing are skipped. Values are kept as their
                            ' ToString text, which UCase and CBool read below. If the label is not
                            ' found, params stays empty, and the DB lookup below then throws into
                            ' the Catch, which returns False.
                            For Each fieldName In oParamSet.FieldNames
                                fieldValue = oParamSet.Field(fieldName).Value
                                If Not fieldValue Is Nothing Then
                                    If params.ContainsKey(UCase(fieldName)) Then
                                        params(UCase(fieldName)) = fieldValue.ToString
                                    Else
                                        params.Add(UCase(fieldName), fieldValue.ToString)
                                    End If
                                End If
                            Next
                        End With
                    End If
                End Using

            End If

            ' server.dat is read as bracketed sections, and only lines inside [DB_type] are
            ' parsed. Each such line holds a name and a type code separated by single spaces, so
            ' 'LIB1 SL' adds LIB1 to the spectral library list. Blank lines and a line of two
            ' double quotes are skipped.
            Using sr As New StreamReader(Path.Combine(myAppDataPath, "server.dat"))
                Dim bisDB As Boolean = False
                While Not sr.EndOfStream
                    Dim linestr As String = sr.ReadLine
                    linestr = linestr.Trim
                    If linestr.Length > 0 AndAlso linestr.Substring(0, 1) = "[" Then
                        If linestr = "[DB_type]" Then
                            bisDB = True
                        Else
                            bisDB = False
                        End If
                    ElseIf linestr = "" Or linestr = """""" Then
                    ElseIf bisDB Then
                        ' A line with no space has no db_fields(1), and the resulting exception
                        ' ends validation through the Catch with False. Type codes other than the
                        ' three below are ignored.
                        Dim db_fields() As String = linestr.Split(New Char() {" "c})
                        Select Case db_fields(1)
                            Case "AA"
                                allMSDBS.Add(db_fields(0))
                            Case "NA"
                                allMaxProDBS.Add(db_fields(0))
                            Case "SL"
                                allSpectralLibDBS.Add(db_fields(0))
                        End Select
                    End If
                End While
            End Using

            Dim bhasSL As Boolean = False
            Dim dbuse As String
            ' DB holds a comma-separated list. bhasSL becomes True if any entry matches a spectral
            ' library name ignoring case, e.g. DB 'A,LIB1' with LIB1 typed SL. Empty entries such
            ' as those from ',,' are skipped. A set with no DB key throws here and is rejected
            ' through the Catch.
            For Each dbuse In params("DB").Split(",".ToCharArray)
                If Not String.IsNullOrEmpty(dbuse) Then
                    Dim dbname As String
                    For Each dbname In allSpectralLibDBS
                        If UCase(dbuse) = UCase(dbname) Then
                            bhasSL = True
                            Exit For
                        End If
                    Next
                End If
                ' The Exit For above leaves only the inner loop, so this line ends the outer one
                ' once a match is found.
                If bhasSL Then Exit For
            Next

            ' Each of the following checks rejects a spectral library combined with a setting it
            ' cannot use. CBool accepts 'True', 'False' and numeric text such as '1' or '0'. Other
            ' text throws and is rejected through the Catch.
            If params.ContainsKey("DECOY") Then
                If CBool(params("DECOY")) Then
                    If bhasSL Then
                        g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", _
                            "Decoy search not allowed with spectral library", False)
                        Return False
                    End If
                End If
            End If
            ' PMF searches cannot use a spectral library
            ' because the spectral library data is stored as MS/MS data.
            If params.ContainsKey("SEARCH") Then
                ' SEARCH is compared upper-cased, so 'pmf' also matches.
                If UCase(params("SEARCH")) = "PMF" Then
                    If bhasSL Then
                        g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", _
                            "Spectral library search is only for MS/MS data", False)
                        Return False
                    End If
                End If
            End If

            If params.ContainsKey("ERRORTOLERANT") Then
                If CBool(params("ERRORTOLERANT")) Then
                    If bhasSL Then
                        g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", _
                            "Error tolerant search not allowed with spectral library", False)
                        Return False
                    End If
                End If
            End If

            If params.ContainsKey("MASS") Then
                ' Only AVERAGE, in any case, is rejected. Other mass values, or no MASS key at
                ' all, pass this check.
                If UCase(params("MASS")) = "AVERAGE" Then
                    If bhasSL Then
                        g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", _
                            "Spectral library search cannot use average mass values", False)
                        Return False
                    End If
                End If
            End If

            ' SEARCH and FORMAT are stored only after every check passes, so a rejected set leaves
            ' sSearchParam and sFormatParam at their previous values.
            If params.ContainsKey("SEARCH") Then
                sSearchParam = params("SEARCH")
            End If
            If params.ContainsKey("FORMAT") Then
                sFormatParam = params("FORMAT")
            End If

            ' successful completion of validation
            Return True

        Catch ex As Exception

            ' This handler logs ex.Message rather than Err, and unlike the one in Housekeeping it
            ' returns False explicitly.
            Dim sLogMessage As String = "(MDS1194) " & ex.Message
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", sLogMessage, False)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Builds the multipart form-data prototype of the upload into strMimeProto. Each form field
    ''' becomes a part made of '--', strBoundary, CRLF, strContent, the quoted field name, a blank
    ''' line, the value and CRLF. Fixed parts come first, then one part per parameter. MODS-type and
    ''' list values are split into several parts with the same name. No closing boundary is added
    ''' here.
    ''' </summary>
    Protected Sub MakeUpload()

        Dim header As New StringBuilder
        Dim sLine As String
        Dim parms() As String
        ' Set when the parameter set has a non-blank DECOY value. It ensures the default DECOY
        ' part at the end is added only when the set has none.
        Dim bhasDECOY As Boolean = False

        Try

            ' Add MIME header to post
            header.Append("--")
            header.Append(strBoundary)
            header.Append(vbCrLf)
            header.Append(strContent)

            ' FORMVER
            header.Append("""FORMVER""")
            ' The empty line separates the part's headers from its value, as multipart form data
            ' requires.
            header.Append(vbCrLf) : header.Append(vbCrLf)
            header.Append("1.01")
            header.Append(vbCrLf)

            ' The USERID part is written only when mascot_user_id is set, but its value is taken
            ' from spoofable(0).user_id.
            If Not mascot_user_id Is Nothing Then
                header.Append("--")
                header.Append(strBoundary)
                header.Append(vbCrLf)
                header.Append(strContent)
                header.Append("""")
                header.Append("USERID")
                header.Append("""")

                header.Append(vbCrLf) : header.Append(vbCrLf)
                header.Append(CStr(spoofable(0).user_id))
                header.Append(vbCrLf)
            End If

            ' MULTI_SITE_MODS=1 is sent only when the option is on, import_filter equals the
            ' sentinel that Housekeeping skips, and the server version is at least 2.4.0.
            If MultiSiteMods And (import_filter = "Mascot Distiller") And AtLeastVersion(ServerVersion, "2.4.0") Then
                header.Append("--")
                header.Append(strBoundary)
                header.Append(vbCrLf)
                header.Append(strContent)
                header.Append("""")
                header.Append("MULTI_SITE_MODS")
                header.Append("""")

                header.Append(vbCrLf) : header.Append(vbCrLf)
                header.Append("1")
                header.Append(vbCrLf)
            End If

            ' Servers at version 2.6 or later always receive LIBRARY_SEARCH=1, whatever the
            ' parameter set holds.
            If AtLeastVersion(ServerVersion, "2.6") Then
                header.Append("--")
                header.Append(strBoundary)
                header.Append(vbCrLf)
                header.Append(strContent)
                header.Append("""")
                header.Append("LIBRARY_SEARCH")
                header.Append("""")

                header.Append(vbCrLf) : header.Append(vbCrLf)
                header.Append("1")
                header.Append(vbCrLf)
            End If

            ' This branch matches keys exactly as written in the file, whereas ValidateUpload
            ' upper-cases them. A lower-case 'decoy' line is therefore checked there, but here it
            ' is posted only as an ordinary part and does not set bhasDECOY.
            If g_bparametersFromFile Then
                Using sr As New StreamReader(parameter_set)
                    While Not sr.EndOfStream
                        sLine = sr.ReadLine

                        If Not String.IsNullOrWhiteSpace(sLine) Then
                            ' Split each line at the "=" symbol, max 2 split, rest of line may be "="
                            parms = sLine.Split("=".ToCharArray, 2)

                            If IsArray(parms) AndAlso parms.Length = 2 Then
                                ' QUANTITATION and DECOY are only noted here. The line still falls
                                ' through to the branches below, so both are also posted as
                                ' ordinary parts.
                                If parms.Length = 2 And parms(0) = "QUANTITATION" Then
                                    quant_method = parms(1)
                                End If
                                If parms.Length = 2 And parms(0) = "DECOY" And Not String.IsNullOrWhiteSpace(parms(1)) Then
                                    bhasDECOY = True
                                End If

                                ' COM is not posted as a part. Its text goes to
                                ' tagged_search_title instead.
                                If parms.Length = 2 And parms(0) = "COM" Then
                                    tagged_search_title = parms(1)
                                ElseIf parms.Length = 2 And (parms(0) = "MODS" Or parms(0) = "IT_MODS") Then
                                    Dim mod_entry As String
                                    Dim mod_sep() As String
                                    ' SplitModString fills mod_sep with the individual
                                    ' modifications. Each non-empty one becomes its own part with
                                    ' the same name, so a value holding two mods gives two MODS
                                    ' parts.
                                    SplitModString(parms(1), mod_sep)
                                    For Each mod_entry In mod_sep
                                        If Not String.IsNullOrEmpty(mod_entry) Then
                                            header.Append("--")
                                            header.Append(strBoundary)
                                            header.Append(vbCrLf)
                                            header.Append(strContent)
                                            header.Append("""")
                                            header.Append(parms(0))
                                            header.Append("""")

                                            header.Append(vbCrLf) : header.Append(vbCrLf)
                                            header.Append(mod_entry)
                                            header.Append(vbCrLf)
                                        End If
                                    Next
                                ElseIf parms.Length = 2 And parms(0) = "ET_CLASSIFICATIONS" Then
                                    Dim code As String
                                    ' ET_CLASSIFICATIONS and ML_ADAPTER_PARAM are likewise posted
                                    ' as one part per item, split by their DaemonHelpers routines.
                                    ' Empty items are not filtered out in these two loops.
                                    For Each code In DaemonHelpers.SplitETClassifications(parms(1))

                                        header.Append("--")
                                        header.Append(strBoundary)
                                        header.Append(vbCrLf)
                                        header.Append(strContent)
                                        header.Append("""")
                                        header.Append(parms(0))
                                        header.Append("""")

                                        header.Append(vbCrLf) : header.Append(vbCrLf)
                                        header.Append(code)
                                        header.Append(vbCrLf)

                                    Next
                                ElseIf parms.Length = 2 And parms(0) = "ML_ADAPTER_PARAM" Then
                                    Dim param As String
                                    For Each param In DaemonHelpers.SplitCSV(parms(1))

                                        header.Append("--")
                                        header.Append(strBoundary)
                                        header.Append(vbCrLf)
                                        header.Append(strContent)
                                        header.Append("""")
                                        header.Append(parms(0))
                                        header.Append("""")

                                        header.Append(vbCrLf) : header.Append(vbCrLf)
                                        header.Append(param)
                                        header.Append(vbCrLf)

                                    Next
                                Else
                                    ' For user name and email, a value equal to a tag name is
                                    ' replaced by that tag's text. Each tag_list entry is split at
                                    ' the null character, because New Char(0) {} is a one-element
                                    ' array holding Chr(0). An entry 'T' & Chr(0) & 'V' turns the
                                    ' value T into V. Housekeeping calls MakeTags before
                                    ' MakeUpload reads tag_list here.
                                    If parms.Length = 2 And (parms(0) = "USERNAME" Or _
                                                             parms(0) = "USEREMAIL") Then
                                        For Each tagged_name As Object In tag_list
                                            Dim tag_parts() As String = tagged_name.ToString.Split(New [Char](0) {})
                                            If parms(1) = tag_parts(0) Then
                                                parms(1) = tag_parts(1)
                                            End If
                                        Next
                                    End If

                                    header.Append("--")
                                    header.Append(strBoundary)
                                    header.Append(vbCrLf)
                                    header.Append(strContent)
                                    header.Append("""")
                                    header.Append(parms(0))
                                    header.Append("""")

                                    header.Append(vbCrLf) : header.Append(vbCrLf)
                                    header.Append(parms(1))
                                    header.Append(vbCrLf)
                                End If
                            End If
                        End If
                    End While
                End Using
            Else
                ' Add form data to the header
                Using oConn As New MascotDBConnection(strADOConnect, iOdbcDbEngine)
                    ' This branch follows the file branch, but field names come from the row as
                    ' stored, without upper-casing. ET_CLASSIFICATIONS and ML_ADAPTER_PARAM fall
                    ' to the generic part here and are posted as single values.
                    Dim oParamsTable As New DaemonParamsTable(oConn)
                    Dim oParamSet As DaemonParamsRow = oParamsTable.GetParameterSetWithLabel(parameter_set)

                    If oParamSet IsNot Nothing Then
                        With oParamSet

                            Dim fieldName As String
                            Dim fieldValue As Object

                            For Each fieldName In oParamSet.FieldNames
                                fieldValue = oParamSet.Field(fieldName).Value
                                ' Fields whose Value is Nothing produce no part and cannot set
                                ' quant_method or bhasDECOY.
                                If Not fieldValue Is Nothing Then
                                    If fieldName = "QUANTITATION" Then
                                        quant_method = CStr(fieldValue)
                                    End If

                                    If fieldName = "DECOY" And Not String.IsNullOrWhiteSpace(CStr(fieldValue)) Then
                                        bhasDECOY = True
                                    End If

                                    If fieldName = "COM" Then
                                        tagged_search_title = CStr(fieldValue)
                                    ElseIf fieldName = "MODS" Or fieldName = "IT_MODS" Then
                                        Dim mod_entry As String
                                        Dim mod_sep() As String
                                        SplitModString(CStr(fieldValue), mod_sep)
                                        For Each mod_entry In mod_sep
                                            If Not String.IsNullOrEmpty(mod_entry) Then
                                                header.Append("--")
                                                header.Append(strBoundary)
                                                header.Append(vbCrLf)
                                                header.Append(strContent)
                                                header.Append("""")
                                                header.Append(fieldName)
                                                header.Append("""")

                                                header.Append(vbCrLf) : header.Append(vbCrLf)
                                                header.Append(mod_entry)
                                                header.Append(vbCrLf)
                                            End If
                                        Next
                                    Else
                                        If fieldName = "USERNAME" Or _
                                            fieldName = "USEREMAIL" Then
                                            For Each tag_entry As Object In tag_list
                                                Dim tag_parts() As String = tag_entry.ToString.Split(New [Char](0) {})
                                                ' fieldValue is an Object, so this comparison and
                                                ' the replacement use late binding against the tag
                                                ' strings.
                                                If fieldValue = tag_parts(0) Then
                                                    fieldValue = tag_parts(1)
                                                End If
                                            Next
                                        End If

                                        header.Append("--")
                                        header.Append(strBoundary)
                                        header.Append(vbCrLf)
                                        header.Append(strContent)
                                        header.Append("""")
                                        header.Append(fieldName)
                                        header.Append("""")

                                        header.Append(vbCrLf) : header.Append(vbCrLf)
                                        ' Integer, short and single fields are formatted with the
                                        ' invariant culture, so the server always sees '.' as the
                                        ' decimal separator. For example, 0.5 is sent as '0.5'
                                        ' even on a machine whose locale writes '0,5'. Other types
                                        ' are appended through their ToString.
                                        Select Case oParamSet.Field(fieldName).Type
                                            Case eDaemonDataFieldType.eInteger, eDaemonDataFieldType.eShort
                                                header.Append(CInt(fieldValue).ToString(CultureInfo.InvariantCulture))
                                            Case eDaemonDataFieldType.eSingle
                                                header.Append(CSng(fieldValue).ToString(CultureInfo.InvariantCulture))
                                            Case Else
                                                header.Append(fieldValue)
                                        End Select
                                        header.Append(vbCrLf)
                                    End If
                                End If
                            Next
                        End With
                    End If
                End Using
            End If

            ' For servers at version 2.8.241 or later, a set without a non-blank DECOY value gets
            ' an explicit DECOY=0 part.
            If AtLeastVersion(ServerVersion, "2.8.241") And Not bhasDECOY Then
                header.Append("--")
                header.Append(strBoundary)
                header.Append(vbCrLf)
                header.Append(strContent)
                header.Append("""")
                header.Append("DECOY")
                header.Append("""")
                header.Append(vbCrLf)
                header.Append(vbCrLf)
                header.Append("0")
                header.Append(vbCrLf)
            End If

            ' Convert header to a string to store in class
            strMimeProto = header.ToString

        Catch ex As Exception

            ' On an exception, strMimeProto keeps its previous value. Because this is a Sub, the
            ' caller is not told, so Housekeeping continues and can still return True.
            Dim sLogMessage As String = "(MDS1015) " & ex.Message
            g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, " ", sLogMessage, False)

        End Try

    End Sub

End Class
