''' <summary>
''' Contract for liveness checks, stop requests, and reporting service-mode operation.
''' </summary>
Public Interface IInterCommunication
    Function IsAlive() As Boolean
    Sub StopService()
    ReadOnly Property RunningAsService() As Boolean
End Interface
