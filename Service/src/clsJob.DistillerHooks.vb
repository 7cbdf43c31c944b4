Option Strict Off
Option Explicit On
Imports MascotLib
Partial Friend Class clsJob

    ''' <summary>
    ''' function which is called when this job wants to use an external program, and it acually runs
    ''' it. 
    ''' </summary>
    ''' <returns>
    ''' The function returns whether it managed to run the application or not.
    '''  Not if it actually ran succesfully, but if it managed to run at all
    ''' If it carries on running, and finishes after the timeout
    ''' period, it can generate an error. If it started ok but ran into
    ''' problems, they are usually documented in the individual applications
    ''' log files.
    ''' </returns>

    Public Function ExecCmd(ByRef CmdLine As String, ByRef Args As String, ByRef WaitForFinish As Boolean, ByRef WindowType As ProcessWindowStyle) As Integer
        ' A MascotException from the launch is logged below and turns into a return of 0, so 0
        ' does not by itself show the program ran.
        Try
            Dim ret_val As Integer = Utilities._ExecCmd(CmdLine, Args, WaitForFinish, WindowType)
            ' A non-zero code is logged only when the call waited for the program; otherwise the
            ' value is passed back unlogged.
            If WaitForFinish And ret_val <> 0 Then
                g_Log.AddEvent(MascotLog.eEventLevel.eInformation, uID, task_label, my_data_file, "Return value from " & CmdLine & " was " & ret_val, t_CurrentResult)
            End If
            Return ret_val
        Catch ex As MascotException
            ' The exception's own category sets the event level, so the severity comes from the
            ' thrower.
            g_Log.AddEvent(ex.Category, uID, task_label, my_data_file, "(MDS1105) " & ex.Message, t_CurrentResult)
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' If you want to add extra functionality for a task you only need to edit one or more of
    ''' the functions in this section:
    ''' </summary>

    Private Function AbandonGeneric() As Boolean
        ' Always returns False. PleasePause is cleared before PauseTask runs, and the generic
        ' import flag is cleared after it.
        g_Log.AddEvent(MascotLog.eEventLevel.eWarning, uID, task_label, my_data_file, "(MDS1177) Pausing data import task because of a task database problem", t_CurrentResult)
        PleasePause = False
        PauseTask()
        my_job_import_generic = False
        Return False
    End Function

    ''' <summary>
    ''' The base versions of these Distiller hooks only throw. A job class that reaches any of them
    ''' must override each one it calls.
    ''' </summary>
    Protected Overridable Function ServiceDistiller() As Boolean
        Throw New ApplicationException("Distiller code called from clsJob")
    End Function

    Protected Overridable Function UpdateDistillerSearchStatus(ByRef Status As modGlobal.DISTILLER_STATUS_INFO) As Boolean
        Throw New ApplicationException("Distiller code called from clsJob")
    End Function

    Protected Overridable Function ImportDistiller(ByRef sample_number As Integer) As Boolean
        Throw New ApplicationException("Distiller code called from clsJob")
    End Function

    Protected Overridable Function DistillerQuantitateService() As Boolean
        Throw New ApplicationException("Distiller code called from clsJob")
    End Function

    Protected Overridable Function DistillerQuantitateInit() As Boolean
        Throw New ApplicationException("Distiller code called from clsJob")
    End Function

    Protected Overridable Sub DestroyDistillerObjects()
        Throw New ApplicationException("Distiller code called from clsJob")
    End Sub

    Protected Overridable Function CreateNewDistillerEntries() As Integer
        Throw New ApplicationException("Distiller code called from clsJob")
    End Function

    Protected Overridable Function InitialiseDistiller() As Boolean
        Throw New ApplicationException("Distiller code called from clsJob")
    End Function

    Protected Sub Class_Terminate_Renamed()
    End Sub

End Class
