Imports MascotLib

Partial Public Class Service1

    ''' <summary>
    ''' The first ticks of tmrRefresh: read the preferences (and with them the database), look for
    ''' the Distiller host, then load the running and paused tasks. Until this has succeeded
    ''' TaskIndex stays 0 and the next tick tries again.
    ''' </summary>
    Private Sub DoInitialisation()
        If Not LoadPreferences() Then
            g_Log.AddEvent(MascotLog.eEventLevel.eWarning, 0, " ", " ",
                           "Initialisation failed; it is tried again at the next task check", False)
            Return
        End If

        Try
            DistillerAvailable = TestForDistiller()
        Catch ex As Exception
            DistillerAvailable = False
            g_Log.AddEvent(MascotLog.eEventLevel.eWarning, 0, " ", " ", "Distiller host unavailable: " & ex.Message, False)
        End Try

        colJobs = New Collection
        ' Job keys start at "T1"; 0 means "not initialised".
        TaskIndex = 1
        ReloadJobs()
        g_Log.AddEvent(MascotLog.eEventLevel.eInformation, 0, " ", " ", "Engine initialised", False)
    End Sub

    ''' <summary>
    ''' The stop, from the service manager, or from Main once the console loop ends (tray Exit,
    ''' IPC StopService, window closed): no timer starts new work, every job's timer stops, and the
    ''' log is closed.
    ''' </summary>
    Protected Overrides Sub OnStop()
        If ShuttingDown Then Return
        ShuttingDown = True
        tmrRefresh.Enabled = False
        If colJobs IsNot Nothing Then
            For Each oJob As Object In colJobs
                Try
                    oJob.StopTimer()
                Catch
                End Try
            Next
        End If
        If m_ipcCh IsNot Nothing Then
            Try
                System.Runtime.Remoting.Channels.ChannelServices.UnregisterChannel(m_ipcCh)
            Catch
            End Try
        End If
        If g_Log IsNot Nothing Then
            g_Log.AddEvent(MascotLog.eEventLevel.eInformation, 0, " ", " ", "Engine stopped", False)
            g_Log.Close()
        End If
        If m_frm IsNot Nothing Then
            Try
                m_frm.Close()
            Catch
            End Try
        End If
        MyBase.OnStop()
    End Sub
End Class
