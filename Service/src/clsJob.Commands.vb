Option Strict Off
Option Explicit On

Imports System.Xml
Imports MascotLib

Partial Friend Class clsJob

#Region " Member variables "

#End Region


#Region " Methods "
    Protected Function ExternalProcess(ByRef stage As String, ByRef filename As String, ByRef resultsUrl As String, ByRef exportpath As String) As Object

        Dim cmd As String
        Dim wait, halt As Boolean
        Dim return_code, pos As Integer
        Dim vals As String()
        Dim result_file_name As String
        Dim second_ptr, outfile_ptr As Short
        Dim errmsg As String
        Dim parameters As String = String.Empty


        Try

            ' Find the appropriate command line for the stage
            Select Case stage
                Case "PreTask"
                    cmd = pre_task_command
                    wait = pre_task_wait
                    halt = pre_task_halt
                Case "PreSearch"
                    cmd = pre_search_command
                    wait = pre_search_wait
                    halt = pre_search_halt
                Case "PostSearch"
                    cmd = post_search_command
                    wait = post_search_wait
                    halt = post_search_halt
                Case "PostTask"
                    cmd = post_task_command
                    wait = post_task_wait
                    halt = post_task_halt
            End Select

            ' Placeholders are substituted only when cmd contains both "<" and ">". Each tag_list
            ' entry is a placeholder and its value joined by a null character, and only the first
            ' case-insensitive match of each placeholder is replaced.
            If (InStr(1, cmd, "<", CompareMethod.Text) > 0) And (InStr(1, cmd, ">", CompareMethod.Text) > 0) Then
                For Each tagline As Object In tag_list
                    vals = Split(tagline, vbNullChar)
                    pos = InStr(1, cmd, vals(0), CompareMethod.Text)
                    If pos > 0 Then
                        ' Worked example: in "run <T> x" with "<T>" found at position 5, Left
                        ' keeps the first 4 characters, "run ". The value is inserted, then Right
                        ' keeps 9-5+1-3 = 2 characters, " x".
                        cmd = Left(cmd, pos - 1) & vals(1) & Right(cmd, Len(cmd) - pos + 1 - Len(vals(0)))
                    End If
                Next tagline
                ' NB: replace these tags for PreSearch & PostSearch only
                If stage = "PreSearch" Or stage = "PostSearch" Then

                    ' The check needs a non-empty name. When the name is empty or Nothing,
                    ' "<datafilename>" stays in the command as written, and "<datafilepath>" below
                    ' follows the same rule.
                    If my_data_file > "" Then
                        pos = InStr(1, cmd, "<datafilename>", CompareMethod.Text)
                        If pos > 0 Then
                            cmd = Left(cmd, pos - 1) & my_data_file & Right(cmd, Len(cmd) - pos + 1 - Len("<datafilename>"))
                        End If
                    End If
                    If my_data_path > "" Then
                        pos = InStr(1, cmd, "<datafilepath>", CompareMethod.Text)
                        If pos > 0 Then
                            cmd = Left(cmd, pos - 1) & my_data_path & Right(cmd, Len(cmd) - pos + 1 - Len("<datafilepath>"))
                        End If
                    End If

                    ' The peak list and sample number placeholders are replaced only when the
                    ' current file row has a non-empty peak list or a sample number above 0.
                    If Utilities.GetFieldOrDefault(t_CurrentFile.peak_list, "") <> "" Then
                        pos = InStr(1, cmd, "<cachedpeaklist>", CompareMethod.Text)
                        If pos > 0 Then
                            cmd = Left(cmd, pos - 1) & Utilities.GetFieldOrDefault(t_CurrentFile.peak_list, "") & Right(cmd, Len(cmd) - pos + 1 - Len("<cachedpeaklist>"))
                        End If
                    End If

                    If Utilities.GetFieldOrDefault(t_CurrentFile.sample_number, 0) > 0 Then
                        pos = InStr(1, cmd, "<samplenumber>", CompareMethod.Text)
                        If pos > 0 Then
                            cmd = Left(cmd, pos - 1) & Utilities.GetFieldOrDefault(t_CurrentFile.sample_number, 0) & Right(cmd, Len(cmd) - pos + 1 - Len("<samplenumber>"))
                        End If
                    End If

                End If

                ' NB: replace these tags for PostSearch only
                If stage = "PostSearch" Then
                    ' Every result placeholder here depends on a non-empty filename, so
                    ' "<resulturl>" is also left in place when filename is empty, even if
                    ' resultsUrl is set.
                    If Len(filename) > 0 Then
                        pos = InStr(1, cmd, "<resulturl>", CompareMethod.Text)
                        If pos > 0 Then
                            cmd = Left(cmd, pos - 1) & resultsUrl & Right(cmd, Len(cmd) - pos + 1 - Len("<resulturl>"))
                        End If

                        pos = InStr(1, cmd, "<resultfilepath>", CompareMethod.Text)
                        If pos > 0 Then
                            cmd = Left(cmd, pos - 1) & filename & Right(cmd, Len(cmd) - pos + 1 - Len("<resultfilepath>"))
                        End If

                        ' Only "/" is searched for. So "a/b/c.dat" gives position 4 and a
                        ' result_file_name of "c.dat", while a path using only "\" is inserted
                        ' whole.
                        outfile_ptr = InStrRev(filename, "/")
                        If outfile_ptr > 0 Then
                            result_file_name = Right(filename, Len(filename) - outfile_ptr)
                        Else
                            result_file_name = filename
                        End If

                        pos = InStr(1, cmd, "<resultfilename>", CompareMethod.Text)
                        If pos > 0 Then
                            cmd = Left(cmd, pos - 1) & result_file_name & Right(cmd, Len(cmd) - pos + 1 - Len("<resultfilename>"))
                        End If


                        ' exportpath is inserted only if a file exists at that path at the moment
                        ' the command is built.
                        If System.IO.File.Exists(exportpath) Then
                            pos = InStr(1, cmd, "<exportfilepath>", CompareMethod.Text)
                            If pos > 0 Then
                                cmd = Left(cmd, pos - 1) & exportpath & Right(cmd, Len(cmd) - pos + 1 - Len("<exportfilepath>"))
                            End If
                        End If
                    End If

                End If

            End If

            ' Extract any arguments from the command (arguments
            ' are separated from the command itself by a space)
            ExternalProcess = True
            cmd = Trim(cmd)
            If Len(cmd) > 0 Then

                second_ptr = 0

                ' A leading double quote marks a quoted program path, and second_ptr becomes the
                ' position just after the closing quote. With no closing quote it is 1, and with
                ' the quote as the last character it is past the end. In both cases the whole line
                ' stays the command and has no parameters. For example, "C:\a b\x.exe" -v closes
                ' at 14, so it splits at 15 into the quoted name (quotes kept) and "-v".
                If Left(cmd, 1) = """" Then
                    ' extract the quoted command
                    second_ptr = InStr(2, cmd, """", CompareMethod.Text) + 1
                    If (second_ptr > 1) And (second_ptr < Len(cmd)) Then
                        Dim programName As String = Trim(Microsoft.VisualBasic.Left(cmd, second_ptr))
                        Dim programParameters As String = Trim(Microsoft.VisualBasic.Right(cmd, Len(cmd) - second_ptr))
                        If Len(programParameters) > 0 Then
                            cmd = programName
                            parameters = programParameters
                        End If
                    End If
                ElseIf Left(cmd, 1) = "'" Then
                    ' extract the quoted command
                    second_ptr = InStr(2, cmd, "'", CompareMethod.Text) + 1
                    If (second_ptr > 1) And (second_ptr < Len(cmd)) Then
                        Dim programName As String = Trim(Microsoft.VisualBasic.Left(cmd, second_ptr))
                        Dim programParameters As String = Trim(Microsoft.VisualBasic.Right(cmd, Len(cmd) - second_ptr))
                        If Len(programParameters) > 0 Then
                            cmd = programName
                            parameters = programParameters
                        End If
                    End If
                Else
                    ' extract the unquoted command
                    second_ptr = InStr(2, cmd, " ", CompareMethod.Text)
                    ' cmd is already trimmed, so a space found from position 2 is never the last
                    ' character. Split then cuts at the first space only, so "tool.exe -a -b"
                    ' becomes "tool.exe" and "-a -b". A program path containing spaces therefore
                    ' has to be quoted.
                    If (second_ptr > 0) And (second_ptr < Len(cmd)) Then
                        Dim cmd_parts = Split(cmd, " ", 2, CompareMethod.Text)
                        If Len(Trim(cmd_parts(0))) > 0 Then
                            cmd = Trim(cmd_parts(0))
                        End If
                        If Len(Trim(cmd_parts(1))) > 0 Then
                            parameters = Trim(cmd_parts(1))
                        End If
                    End If
                End If

                ' Run the external process
                return_code = ExecCmd(cmd, parameters, wait, ProcessWindowStyle.Normal)

                ' If wait not set can't get a return code
                If Not (wait And halt) OrElse return_code = 0 Then
                    ' When either wait or halt is off, the return code is ignored. ExecCmd also
                    ' returns 0 after logging its own launch exception, so that case returns True
                    ' here as well.
                    Return True
                End If

                ' This is reached only when the call waited for the program, halt is set and the
                ' program returned a non-zero code.
                ExternalProcess = False
            End If

        Catch ex As Exception
            ' Err is filled from the caught exception. If the failure happens before
            ' ExternalProcess is set to True, the function returns Nothing. Otherwise it returns
            ' whatever was assigned last.
            errmsg = "(MDS1036) " & CStr(Err.Number) & ": " & Err.Description
            Utilities.g_Log.AddEvent(MascotLog.eEventLevel.eError, uID, task_label, my_data_file, errmsg, t_CurrentResult)
        End Try

    End Function

    ''' <summary>
    ''' Converts one option value into a command-line fragment, controlled by the node's "arg",
    ''' "no_print", "print_if_empty" and "no_space" attributes. Every non-empty result begins with a
    ''' space, so fragments can be appended one after another. With arg "-d" and value "db", the
    ''' result is " -d db" by default, " -ddb" with no_space, and " db" with no_print.
    ''' </summary>
    Public Function GenericArgString(ByVal node As XmlNode, ByVal sValue As String) As String

        ' convert a value from an xml node into an argument string
        '
        Dim no_print As Boolean = False
        Dim no_space As Boolean = False
        Dim print_if_empty As Boolean = False
        Dim arg_separator As String
        Dim attrValue As String
        Dim argText As String

        ' Each flag is read with CBool only when its attribute is present and non-empty; otherwise
        ' it keeps its False default. An attribute value that CBool cannot convert throws.
        If Not IsNothing(node.Attributes.GetNamedItem("no_print")) Then
            attrValue = node.Attributes.GetNamedItem("no_print").Value
            If attrValue > "" Then
                no_print = CBool(attrValue)
            End If
        End If
        ' Or evaluates both operands, so the "arg" attribute is read even when no_print is True. A
        ' node without an "arg" attribute throws here.
        If no_print Or node.Attributes.GetNamedItem("arg").Value = "" Then
            ' No argument name
            If (sValue <> "") Then
                argText = " " & sValue
            Else
                argText = ""
            End If
        Else
            If Not IsNothing(node.Attributes.GetNamedItem("print_if_empty")) Then
                attrValue = node.Attributes.GetNamedItem("print_if_empty").Value
                If attrValue > "" Then
                    print_if_empty = CBool(attrValue)
                End If
            End If
            If (sValue = "") And print_if_empty Then
                ' Although unusual, you can specify that this should be
                ' printed regardless, but with no parameter
                argText = " " & node.Attributes.GetNamedItem("arg").Value
            Else
                If Not IsNothing(node.Attributes.GetNamedItem("no_space")) Then
                    attrValue = node.Attributes.GetNamedItem("no_space").Value
                    If attrValue > "" Then
                        no_space = CBool(attrValue)
                    End If
                End If
                ' An empty value also drops the separator, so arg "-d" with an empty value gives "
                ' -d" with no trailing space.
                If no_space Or sValue = "" Then
                    ' You can also specify that arg & param lead together 
                    ' with no space in between (internal default is they
                    ' have a space in between)
                    ' Or there is no param
                    arg_separator = ""
                Else
                    ' Has a param, separated by a space
                    arg_separator = " "
                End If
                argText = " " & node.Attributes.GetNamedItem("arg").Value & arg_separator & sValue
            End If
        End If
        GenericArgString = argText
    End Function
#End Region
End Class
