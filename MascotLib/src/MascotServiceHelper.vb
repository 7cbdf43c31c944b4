' Starts, stops and checks the engine, which runs either as a Windows service or as a plain
' process. GetRunAsService picks the mode from the service's registry DisplayName. Starting goes
' through the service controller or launches the executable. Stopping first asks the engine over
' an IPC remoting proxy how it runs, then stops it through the service controller or a remote
' call. The proxy and channel are cached in m_obj and m_ipcCh, Dispose unregisters the channel,
' and failures show message boxes unless silent is set.
Option Strict On
Option Explicit On

Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Threading
Imports System.Diagnostics
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels.Ipc
Imports System.Collections
Imports System.Security.Principal
Imports System.Windows.Forms
Imports MascotDataAccess.mascotDBAccess
Imports MascotLib.MascotLog

Public Class MascotServiceHelper
    Implements IDisposable

#Region "Member Variables"
	''' <summary>
	''' Remoting proxy created once by GetRemotingServiceObj and reused. Activator.GetObject does
	''' not contact the server, so the first member call is the real connection test.
	''' </summary>
	Private m_obj As IInterCommunication = Nothing
	Private m_ipcCh As IChannel = Nothing
#End Region

	' IDisposable
	Private disposedValue As Boolean = False		' To detect redundant calls

	''' <summary>
	''' Any exception from the remote IsAlive call, for example no engine listening, gives False.
	''' </summary>
	Public Function BlipService(ByRef silent As Boolean) As Boolean
		m_obj = GetRemotingServiceObj()

		Try
			If Not m_obj Is Nothing Then
				Return m_obj.IsAlive
			End If
		Catch ex As Exception
			Return False
		End Try
		Return False

	End Function

	Public Function StartMascotDaemonService(ByRef silent As Boolean) As Boolean
		If GetRunAsService() Then
			Return StartAsService(silent)
		Else
			Return StartAsApplication(silent)
		End If
	End Function

    ''' <summary>
    ''' Returns True both when no proxy can be built and when the engine cannot be reached, treating
    ''' the engine as already stopped.
    ''' </summary>
    Public Function StopMascotDaemonService(ByRef silent As Boolean) As Boolean
        m_obj = GetRemotingServiceObj()
		Dim RunningAsService As Boolean = True 'magic to force compiler to accept that we can return a default

		If m_obj Is Nothing Then
            ShowMessage("Mascot Daemon Service is not running", silent)
            Return True
        Else
			Try 'To get a meaningful error message, rather than exception if we can't connect remoting
				' This is the first remote call, so an unreachable engine shows up here as an
				' exception.
				RunningAsService = m_obj.RunningAsService
			Catch ex As Exception
				ShowMessage("Failed to contact Mascot Daemon Service", silent)
				Return True
			End Try

			If RunningAsService Then
				Return CBool(StopService(silent))
			Else
				Return CBool(StopApplication(silent))
			End If
		End If
	End Function

    ''' <summary>
    ''' A missing service key makes OpenSubKey return Nothing, and the GetValue call then throws.
    ''' That is caught, name stays Nothing, and the result is False.
    ''' </summary>
    Public Shared Function GetRunAsService() As Boolean
        Dim name As String
        Try
            Using regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\services\MascotDaemonEngine", False)
                name = CStr(regKey.GetValue("DisplayName"))
            End Using
        Catch ex As Exception
            Console.WriteLine("Exception expected - no registry entry for service")
        End Try
        If String.IsNullOrEmpty(name) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Registers a binary-formatted IPC client channel and builds a proxy for the engine's
    ''' endpoint. The port name and object URI must match what the server registers.
    ''' </summary>
    Private Function GetRemotingServiceObj() As IInterCommunication
		If m_obj Is Nothing Then
			Try

				Dim provider As New BinaryClientFormatterSinkProvider()

				Dim parameters As IDictionary = New Hashtable()
				m_ipcCh = New IpcClientChannel(parameters, provider)

				ChannelServices.RegisterChannel(m_ipcCh, False)

				Dim RemoteObjectUri As String = "ipc://MascotDaemonServer/MascotDaemonServiceRemote"

				m_obj = CType(Activator.GetObject(GetType(IInterCommunication), RemoteObjectUri), IInterCommunication)
			Catch e As Exception
				Return Nothing
			End Try
		End If

		Return m_obj
	End Function

    ''' <summary>
    ''' Makes up to five passes. A Stopped or Paused service is started or continued, then given up
    ''' to 5 seconds to reach Running. Pending states only record a status text, and each pass ends
    ''' with a one-second sleep, so the worst case is about 30 seconds.
    ''' </summary>
    Private Function StartAsService(ByVal bSilent As Boolean) As Boolean
        Dim sStatusString As String = ""

        Try
            Using ScmService As New ServiceController("MascotDaemonEngine")
                Try
                    'Try to start the service several times if necessary...
                    For siTryCount As Int16 = 1 To 5
                        Select Case ScmService.Status
                            Case ServiceControllerStatus.Stopped, ServiceControllerStatus.Paused
                                Try
                                    If ScmService.Status = ServiceControllerStatus.Paused Then
                                        ScmService.Continue()
                                    Else
                                        ScmService.Start()
                                    End If
                                    ' WaitForStatus blocks until the service reaches Running or
                                    ' the timeout passes.
                                    ScmService.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(5))
                                Catch ex As System.ServiceProcess.TimeoutException
                                    ' Not yet running; the next pass checks the status again.
                                    sStatusString = "did not start"
                                Catch ex As Exception
                                    ' These two messages are shown with bSilent forced to False,
                                    ' so they appear even for silent callers.
                                    If ex.InnerException.Message = "Access is denied" Then
                                        ShowMessage("You don't have the rights to start a Windows service" + vbCrLf + vbCrLf +
                                                    "Run Mascot Daemon as an administrator or start the Mascot Daemon Engine service from the Windows control panel", False)
                                    Else
                                        ShowMessage(String.Format("Failed to start Mascot Daemon Service: {0}", ex.Message), False)
                                    End If
                                    Return False
                                End Try
                            Case ServiceControllerStatus.StartPending
                                sStatusString = "is being started"
                            Case ServiceControllerStatus.StopPending
                                sStatusString = "is in the process of being stopped"
                            Case ServiceControllerStatus.Running
                                Return True
                            Case ServiceControllerStatus.ContinuePending
                                sStatusString = "is in the process of being continued"
                            Case ServiceControllerStatus.PausePending
                                sStatusString = "is in the process of being paused"
                        End Select
                        'Wait a second to give any pending status change time to take effect
                        System.Threading.Thread.Sleep(1000)
                    Next siTryCount
                Catch ex As Exception
                    ' This catch covers failures while reading Status or driving the loop. The
                    ' outer one covers creating or disposing the controller.
                    ShowMessage(String.Format("Unable to communicate with Mascot Daemon Engine Service: {0}", ex.Message), bSilent)
                    Return False
                End Try
            End Using
        Catch ex As Exception
            ShowMessage(String.Format("Failed to connect to Mascot Daemon Engine Service: {0}", ex.Message), bSilent)
            Return False
        End Try

        ' After five passes without reaching Running, the last status text recorded is reported
        ' and the result is False.
        ShowMessage(String.Format("Mascot Daemon Engine Service {0}", sStatusString), bSilent)
        Return False
    End Function

    ''' <summary>
    ''' The 5-second sleep runs even when the launch threw. The Windows log entry uses a source name
    ''' different from the helper's default.
    ''' </summary>
    Private Function StartAsApplication(ByVal bsilent As Boolean) As Boolean
        Dim iLaunched As Integer = 0

        Try
            ' Any nonzero value counts as started. A launch exception leaves iLaunched at 0.
            iLaunched = Utilities._ExecCmd("MascotDaemonEngine.exe", "", False, ProcessWindowStyle.Normal)
        Catch ex As Exception
            CreateWindowsEventLogEntry(
                String.Format("Failed to launch Mascot Daemon Engine: {0}", ex.Message),
                EventLogEntryType.Error,
                "Mascot Daemon")
        End Try

        'Give the Mascot Daemon Engine time to start
        Thread.Sleep(5000)

        If iLaunched <> 0 Then
            ShowMessage("Mascot Daemon Engine is running", bsilent)
            Return True
        Else
            ShowMessage("Failed to start the Mascot Daemon Engine", bsilent)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Mirrors StartAsService with Running or Paused leading to Stop and a wait of up to 5 seconds
    ''' for Stopped. The boxed Boolean result is converted with CBool by the caller.
    ''' </summary>
    Private Function StopService(ByVal bSilent As Boolean) As Object
        Dim sStatusString As String = ""
        
        Try
            Using ScmService As New ServiceController("MascotDaemonEngine")
                Try
                    'Try to stop the service several times if necessary...
                    For siTryCount As Int16 = 1 To 5
                        Select Case ScmService.Status
                            Case ServiceControllerStatus.Stopped
                                Return True
                            Case ServiceControllerStatus.StartPending
                                sStatusString = "is being started"
                            Case ServiceControllerStatus.StopPending
                                sStatusString = "is in the process of being stopped"
                            Case ServiceControllerStatus.Running, ServiceControllerStatus.Paused
                                Try
                                    ScmService.Stop()
                                    ScmService.WaitForStatus(ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(5))
                                Catch ex As System.ServiceProcess.TimeoutException
                                    ' Not yet stopped; the next pass checks the status again.
                                    sStatusString = "did not stop"
                                Catch ex As Exception
                                    ShowMessage(String.Format("Failed to stop Mascot Daemon Engine Service: {0}", ex.Message), bSilent)
                                    Return False
                                End Try
                            Case ServiceControllerStatus.ContinuePending
                                sStatusString = "is in the process of being continued"
                            Case ServiceControllerStatus.PausePending
                                sStatusString = "is in the process of being paused"
                        End Select
                        'Wait a second to give any pending status change time to take effect
                        System.Threading.Thread.Sleep(1000)
                    Next siTryCount
                Catch ex As Exception
                    ShowMessage(String.Format("Unable to communicate with Mascot Daemon Engine Service: {0}", ex.Message), bSilent)
                    Return False
                End Try
            End Using
        Catch ex As Exception
            ShowMessage(String.Format("Failed to connect to Mascot Daemon Engine Service: {0}", ex.Message), bSilent)
            Return False
        End Try

        ShowMessage(String.Format("Mascot Daemon Engine Service {0}", sStatusString), bSilent)
        Return False
    End Function

    ''' <summary>
    ''' Relies on m_obj having been set by StopMascotDaemonService. Any failure of the remote
    ''' StopService call gives False.
    ''' </summary>
    Private Function StopApplication(ByVal bsilent As Boolean) As Object
        Try
            m_obj.StopService()
            ShowMessage("Mascot Daemon Engine is not running", bsilent)
        Catch
            ShowMessage("Failed to stop Mascot Daemon Engine", bsilent)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Only unregisters the channel. m_ipcCh and m_obj keep their values.
    ''' </summary>
    Private Sub ReleaseRemotingServiceObj()
        'dispose of the channel
        If Not m_ipcCh Is Nothing Then
            Try
                ChannelServices.UnregisterChannel(m_ipcCh)
            Catch
                'must have closed down already ?
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every message uses the error icon, including success messages such as the engine running.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMsg As String, ByVal bSilent As Boolean)
        If Not bSilent Then
            MessageBox.Show(sMsg, "Mascot Daemon", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

	' This code added by Visual Basic to correctly implement the disposable pattern.
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		' Release happens only on the first call with disposing True. disposedValue is set either
		' way, so later calls do nothing.
		If Not Me.disposedValue Then
			If disposing Then
				ReleaseRemotingServiceObj()
			End If
		End If
		Me.disposedValue = True
	End Sub

	' This code added by Visual Basic to correctly implement the disposable pattern.
	Public Sub Dispose() Implements IDisposable.Dispose
		' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub

End Class
