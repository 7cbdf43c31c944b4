''' <summary>
''' The object OnStart registers for IPC ("MascotDaemonServiceRemote" on the port
''' "MascotDaemonServer"). MascotServiceHelper in MascotLib reaches the running engine through it:
''' to see that it is alive, how it runs, and to stop it.
''' </summary>
Public Class ServiceInterCommunication
    Inherits MarshalByRefObject
    Implements MascotLib.IInterCommunication

    Public Function IsAlive() As Boolean Implements MascotLib.IInterCommunication.IsAlive
        Return Not ShuttingDown
    End Function

    Public Sub StopService() Implements MascotLib.IInterCommunication.StopService
        Service1.StopService()
    End Sub

    Public ReadOnly Property RunningAsService() As Boolean Implements MascotLib.IInterCommunication.RunningAsService
        Get
            Return Service1.RunningAsService
        End Get
    End Property
End Class
