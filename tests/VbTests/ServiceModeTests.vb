Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Running as a service: the engine's decision (Service1.RunningAsService, from the service key's
''' DisplayName through MascotServiceHelper.GetRunAsService and the -debug switch), in the test
''' run's own registry folder.
''' </summary>
Public Class ServiceModeTests
    Private Const ServiceKey As String = "SYSTEM\CurrentControlSet\services\MascotDaemonEngine"

    <Theory>
    <InlineData("Mascot Daemon Engine", "", True)>
    <InlineData("Mascot Daemon Engine", "-debug", False)>
    <InlineData("", "", False)>
    <InlineData(Nothing, "", False)>
    Public Sub Runs_as_a_service_only_with_a_named_service_key_and_without_debug(ByVal displayName As String, ByVal arg As String, ByVal expected As Boolean)
        AppData()
        ' The decision is made once per process; the test clears it before and after.
        Dim decided As FieldInfo = GetType(Service.Service1).GetField("g_bRunningAsService", BindingFlags.NonPublic Or BindingFlags.Static)
        Dim savedArgs As Object = Service.modGlobal.CmdArgs
        Try
            Registry.LocalMachine.DeleteSubKeyTree(ServiceKey, False)
            If displayName IsNot Nothing Then
                Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(ServiceKey)
                    key.SetValue("DisplayName", displayName)
                End Using
            End If
            Service.modGlobal.CmdArgs = New String() {"Service.exe", arg}
            decided.SetValue(Nothing, Nothing)
            Assert.Equal(expected, Service.Service1.RunningAsService)
        Finally
            Registry.LocalMachine.DeleteSubKeyTree(ServiceKey, False)
            Service.modGlobal.CmdArgs = savedArgs
            decided.SetValue(Nothing, Nothing)
        End Try
    End Sub
End Class
