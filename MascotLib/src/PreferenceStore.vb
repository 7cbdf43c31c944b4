Imports Microsoft.Win32
Imports System.Security.Principal
Imports System.IO
Imports System.Security.AccessControl

''' <summary>
''' Wraps one registry key under a fixed root in either the machine or the user hive; the key is
''' opened lazily on first access and cached until the location changes or the object is disposed.
''' </summary>
Public Class PreferenceStore
    Implements IDisposable

    Private Const m_ksMascotDaemonRootKey As String = "Software\QuasaNix\MascotDaemon"

#Region "Member variables"
    Private m_RootKey As RegistryKey = Nothing
    ''' <summary>
    ''' Cached handle to the opened key; Nothing means it has not been opened yet or was closed by
    ''' CloseKey.
    ''' </summary>
    Private m_key As RegistryKey = Nothing
    Private m_Area As eArea
    Private m_sLocation As String = ""
    Private m_bWritable As Boolean = False
#End Region

#Region "properties"
    Public Enum eArea As Integer
        eGlobal
        eUser
    End Enum

    Public Property Location() As String
        Get
            Return m_sLocation
        End Get
        Set(ByVal value As String)
            ' Closing only on a real change keeps the cached handle when the same path is assigned
            ' again; a new path is reopened on the next access.
            If m_sLocation <> value Then
                CloseKey()
            End If
            m_sLocation = value
        End Set
    End Property

    Public ReadOnly Property Area() As eArea
        Get
            Return m_Area
        End Get
    End Property

    Public ReadOnly Property Writable() As Boolean
        Get
            Return m_bWritable
        End Get
    End Property

    Public ReadOnly Property Exists() As Boolean
        Get
            Try
                ' Passes False so that checking never creates the key; if the key exists, it stays
                ' open and cached afterwards.
                OpenKey(False)
            Catch e As Exception 'key not found
                Return False
            End Try
            Return m_key IsNot Nothing
        End Get
    End Property
#End Region

#Region "New and Dispose"
    Public Sub New(ByVal Area As eArea, ByVal sLocation As String, ByVal bWritable As Boolean)
        m_Area = Area
        m_sLocation = sLocation
        m_bWritable = bWritable
    End Sub
#End Region

#Region "Access values and settings"
    Public Function GetValue(ByVal sValueName As String) As Object
        ' With the default argument, a missing key is created before the read, so the read returns
        ' Nothing rather than failing when the value is absent.
        OpenKey()
        Return m_key.GetValue(sValueName)
    End Function

    Public Sub SetValue(ByVal sValueName As String, ByVal sValue As Object)
        OpenKey()
        m_key.SetValue(sValueName, sValue)
    End Sub

    Public Function GetAllSettings() As StringDictionary
        OpenKey()
        Dim oAllSettings As New StringDictionary

        For Each sName As String In m_key.GetValueNames()
            ' CStr turns each value into its string form, so the values of multi-string and binary
            ' entries do not keep their original type in the dictionary.
            oAllSettings.Add(sName, CStr(m_key.GetValue(sName)))
        Next

        Return oAllSettings
    End Function

    Public Function GetAllSettingNames() As String()
        OpenKey()
        Return m_key.GetValueNames()
    End Function

    ''' <summary>
    ''' Unlike the instance methods, sLocation is used as given and is not placed under the fixed
    ''' root, so callers must pass the full subkey path.
    ''' </summary>
    Public Shared Function ExistsKey(ByVal Area As eArea, ByVal sLocation As String) As Boolean
        Dim RootKey As RegistryKey = Nothing, key As RegistryKey = Nothing
        Select Case Area
            Case eArea.eGlobal
                RootKey = Registry.LocalMachine
                key = RootKey.OpenSubKey(sLocation, False)
            Case eArea.eUser
                RootKey = Registry.CurrentUser
                key = RootKey.OpenSubKey(sLocation, False)
        End Select
        ' An area outside the two enum cases leaves key as Nothing, so the result is False.
        ExistsKey = key IsNot Nothing

        If key IsNot Nothing Then
            key.Close()
        End If

        If RootKey IsNot Nothing Then
            RootKey.Close()
        End If

    End Function

    ''' <summary>
    ''' Requires a non-empty Location; otherwise it throws before touching the registry. When the
    ''' key is absent and bCreate is True, it creates the key and then grants read access to
    ''' everyone, inherited by subkeys.
    ''' </summary>
    Private Sub OpenKey(Optional bCreate As Boolean = True)
        If String.IsNullOrEmpty(m_sLocation) Then
            Throw New ApplicationException("Failed to open registry key - location not set")
        End If
        If (m_key Is Nothing) Then
            Select Case m_Area
                Case eArea.eGlobal
                    m_RootKey = Registry.LocalMachine
                Case eArea.eUser
                    m_RootKey = Registry.CurrentUser
            End Select
            Try
                m_key = m_RootKey.OpenSubKey(Path.Combine(m_ksMascotDaemonRootKey, m_sLocation), m_bWritable)
            Catch e As Exception 'key not found
                Throw New ApplicationException(String.Format("Unable to open registry key {0}", Path.Combine(Registry.LocalMachine.Name, m_ksMascotDaemonRootKey, m_sLocation)))
            End Try
        End If

        Try
            If (m_key Is Nothing) Then
                If bCreate Then
                    m_key = m_RootKey.CreateSubKey(Path.Combine(m_ksMascotDaemonRootKey, m_sLocation))
                    Dim rs As RegistrySecurity = m_key.GetAccessControl()
                    ' Translating the well-known world SID gives the account name in the system's
                    ' own language.
                    Dim account As NTAccount = CType(New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing).Translate(GetType(NTAccount)), NTAccount)  'Everyone
                    Dim acl As New RegistryAccessRule(account.ToString(), RegistryRights.ReadKey, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.None, AccessControlType.Allow)
                    rs.AddAccessRule(acl)
                    m_key.SetAccessControl(rs)
                End If
            End If
        Catch e As Exception
            ' If the key is still Nothing, creation failed; otherwise the failure happened while
            ' applying the access rule.
            Throw New ApplicationException(String.Format(If(m_key Is Nothing, "Unable to create registry key {0}", "Unable to change security settings for registry key {0}"), Path.Combine(Registry.LocalMachine.Name, m_ksMascotDaemonRootKey, m_sLocation)))
        End Try
    End Sub

    ''' <summary>
    ''' Both handles are reset to Nothing, so the next OpenKey picks the hive again and reopens the
    ''' key.
    ''' </summary>
    Private Sub CloseKey()
        If Not m_key Is Nothing Then
            m_key.Close()
            m_key = Nothing
        End If

        If Not m_RootKey Is Nothing Then
            m_RootKey.Close()
            m_RootKey = Nothing
        End If
    End Sub
#End Region

#Region "IDisposable"
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseKey()
    End Sub
#End Region

End Class

''' <summary>
''' Maps each value name to its string value, as GetAllSettings fills it.
''' </summary>
Public Class StringDictionary
    Inherits Dictionary(Of String, String)
End Class
