Option Strict Off
Option Explicit On

Imports MascotLib.Utilities
Imports MascotLib.StringDictionary
Imports System.IO

Partial Friend Class clsJob

  'monitor lists, protected

  Protected Sub FilterOutStopMasses(ByRef sData As String)
    ''' <summary>
    ''' parses Mascot_Daemon_PMF_stop_masses.txt for a list of masses which are to be
    ''' removed from the PMF.  Masses are filtered out to TOL +/- TOLU
    ''' </summary>
    ''' <remarks>checks for ',' separated values in a two column file.  The selected column is specified by MASS</remarks>

    Dim sDataLine As String, stop_masses() As Single, iMassColumn As Short
    Dim stop_mass_count As Short
    Dim iLine As Short, i As Short
    Dim fMass As Single, fTol As Single
    Dim terms() As String, sTolUnit As String
    Dim flg_FilterOut As Boolean, sEOL As String
    Dim sMsg As String

    Try
      'add to the log
      g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Filtering out stop masses", t_CurrentResult)

      'determine whether we can use mono or average mass
      If UCase(GetSearchParameterValue("MASS", sData)) = "MONOISOTOPIC" Then
        iMassColumn = 0
      Else
        iMassColumn = 1
      End If

      'increment the array prior to use
      ReDim stop_masses(100)
      stop_mass_count = 0

      Using tr As TextReader = New StreamReader(Path.Combine(myAppDataPath, "Mascot_Daemon_PMF_stop_masses.txt"))
        sDataLine = tr.ReadLine()
        Do Until sDataLine Is Nothing
          'cycle through each line of data
          If Not Left(sDataLine, 1) = "#" Then
            'comment words are not considered
            terms = Split(sDataLine, ",", 2, CompareMethod.Binary)
            If IsArray(terms) Then
              If UBound(terms) = 1 Then
                'pres!
                stop_masses(stop_mass_count) = Val(Trim(terms(iMassColumn)))
                stop_mass_count += 1

                If stop_mass_count > UBound(stop_masses) Then
                  ReDim Preserve stop_masses(stop_mass_count + 100)
                End If
              End If
            End If
          End If

          sDataLine = tr.ReadLine()
        Loop
        tr.Close()
        'decrement stop_mass_count
        If stop_mass_count = 0 Then Exit Sub
        ReDim Preserve stop_masses(stop_mass_count - 1)

        'filter the peaklist against the masses
        'first load the tolerance data
        fTol = CSng(GetSearchParameterValue("TOL", sData))
        sTolUnit = GetSearchParameterValue("TOLU", sData).ToUpper

        'parse through each line of the rest of the peaklist data
        If InStr(sData, vbCrLf) Then sEOL = vbCrLf Else sEOL = vbLf
        terms = Split(sData, sEOL)
        sData = ""

        If IsArray(terms) Then

          For iLine = 0 To UBound(terms)
            flg_FilterOut = False
            fMass = Val(terms(iLine))
            If fMass > 0 Then
              For i = 0 To stop_mass_count - 1
                If Math.Abs(fMass - stop_masses(i)) <= tolVal(fTol, sTolUnit, fMass) Then
                  flg_FilterOut = True
                  Exit For
                End If
              Next i
            End If
            If Not flg_FilterOut Then
              sData &= terms(iLine) & sEOL
            End If
          Next iLine

        End If
      End Using

    Catch
      sMsg = "(MDS1039) " & Err.Number & ": " & Err.Description
      g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, my_data_file, sMsg, t_CurrentResult)
    End Try
  End Sub

  Protected Function GetSearchParameterValue(ByRef parameterName As String, ByRef sData As String) As String
    ' Parameters:
    '   parameterName    The name of the parameter (e.g. "TOL")
    '   sData            The (URL encoded) search parameters
    ' Return Value:
    '   returns the (URL decoded) value of that parameter from the search settings;
    '   "" if not found

    ' Find parameterName among the search settings
    ' NOTE: If there is a peak list, there will be \r\n between search settings
    Dim name_pos As Integer, EOL As String, equals_pos As Integer, line_end_pos As Integer
    Dim sMsg As String

    On Error GoTo ErrorHandler

    GetSearchParameterValue = ""

    If InStr(sData, vbCrLf) Then
      EOL = vbCrLf
    ElseIf InStr(sData, vbLf) Then
      EOL = vbLf
    Else
      EOL = ""
    End If

    name_pos = InStr(1, sData, EOL & parameterName & "=", CompareMethod.Text)
    If name_pos = 0 Then
      ' Setting could be the first setting, with no preceding \r\n
      name_pos = InStr(1, sData, parameterName & "=", CompareMethod.Text)
      If name_pos <> 1 Then
        name_pos = 0
      End If
    End If
    If name_pos > 0 Then
      equals_pos = InStr(name_pos, sData, "=", CompareMethod.Text)
      line_end_pos = InStr(equals_pos, sData, EOL, CompareMethod.Text)
      If line_end_pos = 0 Then
        'EOF - last setting has no EOL after it
        line_end_pos = Len(sData) + 1
      End If
      'get the part between "=" and the next \r\n,
      GetSearchParameterValue = sData.Substring(equals_pos, line_end_pos - equals_pos - 1)
    Else
      name_pos = InStr(1, strMimeProto, "Content-Disposition: form-data; name=""" & parameterName & """", CompareMethod.Text)
      If name_pos = 0 Then
        Exit Function
      End If

      name_pos = InStr(name_pos, strMimeProto, vbCrLf, CompareMethod.Text) + 4
      If name_pos = 0 Then
        Exit Function
      End If

      line_end_pos = InStr(name_pos, strMimeProto, vbCrLf, CompareMethod.Text)


      If line_end_pos = 0 Then
        Exit Function
      Else
        GetSearchParameterValue = Mid(strMimeProto, name_pos, line_end_pos - name_pos)
      End If
    End If

    Exit Function

ErrorHandler:
    sMsg = "(MDS1040) " & Err.Number & ": " & Err.Description
    g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, " ", sMsg, False)

  End Function

  Protected Function FindFile(sFol As String, _
                              ByRef sFile As String, _
                              ByRef monitor_list As Dictionary(Of String, String), _
                              ByRef new_file_list As Dictionary(Of String, String), _
                              ByRef sub_directories As Boolean, _
                              ByRef FindFolders As Boolean) As Integer
    'returns the number of files found
    'new_file_list and monitor_list are dictionaries with full file paths as keys
    'new_file_list serves as a cache to prevent multiple searches for the same file

    Dim sFound As String, found_path As String, sMsg As String

    On Error GoTo ErrorHandler

    If Right(sFol, 1) <> DirSepChar Then sFol &= DirSepChar

    FindFile = 0
    If Not Directory.Exists(sFol) Then GoTo Get_Out

    If FindFolders Then
      sFound = Dir(Path.Combine(sFol, sFile), FileAttribute.Directory)
    Else
      sFound = Dir(Path.Combine(sFol, sFile), FileAttribute.Normal)
    End If
    Do While sFound <> ""

      found_path = Path.Combine(sFol, sFound)
      If ((FindFolders And sFound <> "." And sFound <> "..") _
        And ((GetAttr(found_path) And FileAttribute.Directory) _
        = FileAttribute.Directory)) _
        Or Not FindFolders Then
        FindFile += 1
        If Not monitor_list.ContainsKey(found_path) Then
          new_file_list.Add(found_path, found_path)
        End If

      End If

      sFound = Dir()
    Loop 'sFound <> ""

    'recursive search of directories
    If Directory.GetDirectories(sFol).Length > 0 And sub_directories = True Then
      Dim subdirs() As String
      subdirs = Directory.GetDirectories(sFol)
      For Each sub_dir As String In subdirs
        If Not new_file_list.ContainsKey(sub_dir) Then
          System.Windows.Forms.Application.DoEvents()
          If ShuttingDown Then GoTo Get_Out
          FindFile += FindFile(sub_dir, sFile, monitor_list, new_file_list, sub_directories, FindFolders)
        End If
      Next
    End If

Get_Out:
    Exit Function

ErrorHandler:
    sMsg = "(MDS1058) " & Err.Number & ": " & Err.Description
    g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, " ", sMsg, False)
  End Function

  Protected Function ExpandFolder(sFol As String, ByRef folder_list As Dictionary(Of String, String)) As String
    'expand the folder and add to folder_list
    'where "folder" can contain * or * in the folder names
    If folder_list Is Nothing Then
      Throw New ArgumentException("ExpandFolder called with null folder list")
    End If

    Dim root As String = Path.GetPathRoot(sFol)
    Dim terms() As String = sFol.Remove(0, root.Length).TrimEnd("*".ToCharArray).TrimEnd(DirSepChar.ToCharArray).Split(DirSepChar.ToCharArray)

    Dim all_results As New List(Of String), new_results As New List(Of String)
    Dim i As Integer = 0
    all_results.Add(root)

    Do While all_results IsNot Nothing
      For Each parentDir As String In all_results
        new_results.AddRange(Directory.GetDirectories(parentDir, terms(i), SearchOption.TopDirectoryOnly))
      Next
      If i < terms.Length - 1 Then
        'look deeper!
        i += 1
        all_results = new_results
        new_results = New List(Of String)
      Else
        'done - now add all results to the folder list and do away with the results list
        For Each folder As String In new_results
          folder_list.Add(folder, folder)
        Next
        all_results = Nothing
      End If
    Loop

    Return sFol.Substring(sFol.LastIndexOf(DirSepChar.ToCharArray) + 1)
  End Function


  Protected Function Verify4Monitor(filename As String) As Integer
    'given the name of a file (or folder), look for files which match the list
    'returns the size of the file (in bytes) if either found or filename is valid
    'return 0 if neither, and minus the size if a file cannot be opened
    Dim file_list As MascotLib.StringDictionary = New MascotLib.StringDictionary, folder_list As MascotLib.StringDictionary = New MascotLib.StringDictionary
    Dim total_size As Integer = 0, sMsg As String, hnd As Short
    Dim key As String, size_sign As Short = 1
    If Directory.Exists(filename) Then
      Try
        FindFile(filename, "*", folder_list, file_list, True, False)
        total_size = TruncateLong(GetFolderSize(filename, True))
      Catch exErr As Exception
        g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, filename, "(MDS1178) " & exErr.Message, t_CurrentResult)
        Exit Function
      End Try
    ElseIf File.Exists(filename) Then
      file_list.Add(filename, filename)
      total_size = TruncateLong(New FileInfo(filename).Length)
    Else
      'file doesn't exist and we can't find it - bomb.
      Exit Function
    End If

    Try
      For Each key In file_list.Keys
        hnd = FreeFile()
        FileOpen(hnd, key, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        FileClose(hnd)
        If Err.Number <> 0 Then
          size_sign = -1
          Exit For

        End If
      Next
    Catch exErr As Exception
      sMsg = "(MDS1066) " & exErr.Message
      g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, filename, sMsg, t_CurrentResult)
      Return -total_size
    End Try

    Return total_size * size_sign

  End Function

  Protected Function TruncateLong(value As Long) As Integer
    'truncate to integer but almost always returns a integer of the same sign.
    If value >= Int32.MinValue And value <= Int32.MaxValue Then
      ' OK to truncate
      Return CInt(value)
    Else
      '..not good, can't convert
      Return Math.Abs(value.GetHashCode)
    End If
  End Function


  Protected Function MungFilePath(Path As String, ByRef ext As String) As String
    'Take the file path an include the sample number if present
    Dim sFile As String = System.IO.Path.GetFileName(Path)
    Dim sDir As String = System.IO.Path.GetDirectoryName(Path)
    If t_CurrentFile.sample_number IsNot Nothing Then
      sFile &= "." & t_CurrentFile.sample_number.ToString
    End If
    'If results are archived, ensure the peaklist is not overwritten when 
    'uploading to a remote server
    If ext <> "" Then sFile &= "." & ext


    'This explores whether peaklists are being overwritten erroneously when
    'remote systems upload them - this could avoid the issue.
    'Note the peak list cache directory name is no longer specific to this executable
    'as it is shared across all executables (Engine, Archive Results utility, Mascot Server 2.8
    'Interestingly VB6 uses the COM identifier as the base so the first 8 bytes of the hashcode
    'will always be identical for the pk_name (so this is the same as corresponding VB6 code).
    'However, for Windows Service versions of Mascot Daemon (2.7+) Engine the CI is the same
    'for user & machine pairs (whereas with VB6 this changes with each registration).
    'Linux code is unaffected - hashcodes are not longer generated it uses the file path directly.

    Dim md5digest As Byte() = System.Security.Cryptography.MD5.Create.ComputeHash(System.Text.Encoding.UTF8.GetBytes(sDir))
    Dim myUniquePathHash As New System.Text.StringBuilder
    For i As Integer = 0 To 7 : myUniquePathHash.Append(md5digest(i).ToString("x2")) : Next


    'return the complete version of the path PLUS the file name itself
    Return System.IO.Path.Combine(my_peak_list_cache, myUniquePathHash.ToString & "___" & sFile)
  End Function

  ''' <summary>
  ''' Get a Session ID for this current job execution
  ''' </summary>
  Public Function Try2GetSessionID(ByRef sURL As String, _
                                   ByRef sUsername As String, _
                                   ByRef sPassword As String, _
                                   ByRef action As String) As Boolean

    'attempt to open a session
    Dim sContent As String = ""
    Dim sResponseNewline As String
    Dim asTerms() As String, sName As String, sValue As String

    Dim errorNumVal As Short = -9999, errorString As String, sMsg As String

    Dim params As String, login_url As String, suppress_errors As Boolean
    Dim UserAgentString As String
    Dim response_lines() As String, response_line As String

    On Error GoTo ErrorHandler

    If action = "login" Then
      params = "display=nothing" & "&onerrdisplay=nothing" & "&action=login" & "&username=" & System.Uri.EscapeDataString(sUsername) & "&password=" & System.Uri.EscapeDataString(sPassword)
    ElseIf action = "issecuritydisabled" Then
      params = "display=nothing&onerrdisplay=nothing&action=issecuritydisabled"
    ElseIf action = "webauthentication" Then
      params = "display=nothing&onerrdisplay=nothing&action=webauthentication"
    ElseIf action = "guestlogin" Then
      params = "display=nothing&onerrdisplay=nothing&action=guestlogin"
    Else
      Return True
    End If

    login_url = sURL & "login.pl"
    suppress_errors = True

    UserAgentString = "Mascot Daemon Engine"

    If Not PostHttpDocWrapper(login_url, params, suppress_errors, sContent, UserAgentString) Then
      Return True
    End If

    'we commented this out, but because we are using it with CGI (and therefore do not
    'require authentication), the CGI response would be empty for successful logins which are
    'no longer using cookies but using session IDs since Mascot 2.0
    If sContent = "" Then
      sessionID = "Mascot Server " & "2.0"
      Return True

    ElseIf InStr(sContent, "error=") = 0 Or _
           InStr(sContent, "errorstring=") = 0 Or _
           InStr(sContent, "sessionID=") = 0 Then
      'response does not start with "error="
      'possibly error 404 - not Mascot!
      'we will assume that the user name and pword worked
      Return True

    Else
      'sometimes a DB error will be returned is already cached by another instance of the engine
      'parse the response for the error code
      'note a true login failure will return errorNumVal = -4

      'read the result line by line - further params can be added to this parse.
      'currently this is all we need to know
      If InStr(sContent, vbCrLf) Then
        sResponseNewline = vbCrLf
      Else
        sResponseNewline = vbLf
      End If

      response_lines = sContent.Split(sResponseNewline.ToCharArray)
      For Each response_line In response_lines
        If response_line.Contains("=") Then
          asTerms = response_line.Split("=".ToCharArray)
          If asTerms.Length = 2 Then
            sName = asTerms(0)
            sValue = asTerms(1)
            Select Case sName
              Case "error"
                errorNumVal = Val(sValue)
              Case "errorstring"
                errorString = sValue
              Case "sessionID"
                sessionID = sValue
            End Select
          End If
        End If
      Next
      If errorNumVal <> 0 Then
        If (action = "login") Or (action = "guestlogin") Then
          Dim myMSGString As String
          If errorNumVal = -4 Or errorNumVal = -5 Then
            myMSGString = "A user name and password are required to login to this Mascot Server"
          ElseIf errorNumVal = 4381 Then
            myMSGString = "Unable to login to Mascot Server: Cannot use a Mascot Integra login for Mascot Daemon"
          Else
            myMSGString = "Unable to login to Mascot Server (" & sURL & "): " & errorString
          End If
          g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, " ", "(MDS1169) " & myMSGString, False)
        End If
        Return False
      Else
        Return True
      End If

    End If


Exit_Function:
    Exit Function

ErrorHandler:
    sMsg = "(MDS1078) " & Err.Number & ": " & Err.Description
    g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, " ", sMsg, False)
    Return True
  End Function

  Public Function GetSpoofList(ByRef sURL As String) As Boolean

    'if necessary, retrieve the spoof list
    Dim myList As String
    Dim sResponseNewline As String
    Dim sList() As String, terms() As String, i As Short

    On Error GoTo ErrorHandler

    GetSpoofList = False

    'to only get the spoof list if you are the administrator.
    If MascotSecurityEnabled = True Then
      If sessionID = "" Then
        Exit Function
      End If

      If GetHttpDocWithLogin(sURL, "get_params.pl?Show=MS_USERS", myList) Then

        If InStr(myList, vbCrLf) Then
          sResponseNewline = vbCrLf
        Else
          sResponseNewline = vbLf
        End If
        sList = Split(myList, sResponseNewline)

        ReDim spoofable(0)
        If IsArray(sList) Then
          For i = 0 To UBound(sList)
            If InStr(sList(i), """,""") > 0 Then
              sList(i) = Right(sList(i), Len(sList(i)) - 1) 'remove the quotes
              sList(i) = Left(sList(i), Len(sList(i)) - 1)

              terms = Split(sList(i), """,""")
              If IsArray(terms) Then
                If UBound(terms) > 3 Then
                  '?user_name","user_id","user_type","user_full_name","user_email",
                  'pres!
                  spoofable(UBound(spoofable)).user_name = terms(0)
                  spoofable(UBound(spoofable)).user_id = Val(terms(1))
                  spoofable(UBound(spoofable)).user_type = Val(terms(2))
                  spoofable(UBound(spoofable)).user_full_name = terms(3)
                  spoofable(UBound(spoofable)).user_email = terms(4)
                  ReDim Preserve spoofable(UBound(spoofable) + 1)
                End If
              End If
            End If
          Next i
        End If 'IsArray(sList)

        If UBound(spoofable) > 0 Then
          ReDim Preserve spoofable(UBound(spoofable) - 1)
          GetSpoofList = True
        End If
      End If
    End If


Get_Out:
    Exit Function

ErrorHandler:
    Dim sMsg As String
    sMsg = "(MDS1079) " & Err.Number & ": " & Err.Description
    g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, " ", sMsg, False)
  End Function

  Public Function MascotLogin(myMascotServerUrl As String, _
                              myMascotUserName As String, _
                              myMascotPassword As String, _
                              ByRef myMascotSecurityEnabled As Boolean) As Boolean

    'this is the OLD login function, which we do not really use now.
    ' Get status of security by trying a few different methods of authentication/authorization
    ' check if Mascot is really an Integra server.

    sessionID = ""
    Dim sMsg As String

    On Error GoTo ErrorHandler
    myMascotSecurityEnabled = False

    If Try2GetSessionID(myMascotServerUrl, "", "", "issecuritydisabled") Then
      If sessionID <> "" Then
        Return True
      End If
    End If


    myMascotSecurityEnabled = True

    If myMascotUserName <> "" Then
      'our first priority is trying the user name/password combination
      If Try2GetSessionID(myMascotServerUrl, myMascotUserName, myMascotPassword, "login") Then
        If sessionID = "" Then
          GoTo Login_Failed
        Else
          Return True
        End If
      Else
        Return False
      End If
    End If


    If Try2GetSessionID(myMascotServerUrl, "", "", "webauthentication") Then
      If sessionID <> "" Then
        Return True
      End If
    End If

    If Try2GetSessionID(myMascotServerUrl, "", "", "guestlogin") Then
      If sessionID <> "" Then
        Return True
      End If
    End If

Login_Failed:
    sMsg = "(MDS1196) Mascot Daemon is unable to connect to " & myMascotServerUrl
    g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, " ", sMsg, False)
    Return False

Get_Out:
    Exit Function

ErrorHandler:
    sMsg = "(MDS1080) " & Err.Number & ": " & Err.Description
    g_Log.AddEvent(MascotLib.MascotLog.eEventLevel.eError, uID, task_label, " ", sMsg, False)
    Return False

  End Function

End Class
