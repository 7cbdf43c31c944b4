' Converts a local or mapped-drive path to UNC form. It exposes the result, its split into
' connection and remaining path, and a FileInfo or DirectoryInfo built on it. Callers come in
' through the shared GetUNCPath factory, which runs the private constructor; the constructor calls
' GetUniversalName once, and each property afterwards only reads the fields it filled. For a
' mapped path, mpr.dll is called twice: first to get the buffer size, then to get the data. A path
' the API reports as not connected is instead matched against the share objects in Utilities.Items
' and rebuilt as machine name, share name and the remaining path.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices

Public NotInheritable Class UNCPath
    Implements IDisposable
    <DllImport("mpr.dll", EntryPoint:="WNetGetUniversalName", CharSet:=CharSet.Unicode)> _
    Private Shared Function WNetGetUniversalName _
      (ByVal lpLocalPath As String, _
       <MarshalAs(UnmanagedType.U4)> _
       ByVal dwInfoLevel As Integer, _
       ByVal lpBuffer As IntPtr, _
       <MarshalAs(UnmanagedType.U4)> _
       ByRef lpBufferSize As Integer) _
      As <MarshalAs(UnmanagedType.U4)> Integer
    End Function
    'Constants for GetUniversalName
    Private Const UNIVERSAL_NAME_INFO_LEVEL As Integer = 1
    Private Const REMOTE_NAME_INFO_LEVEL As Integer = 2
    'Constants for GetLasterror
    Private Const NO_ERROR As Integer = 0
    Private Const ERROR_MORE_DATA As Integer = 234
    Private Const ERROR_NOT_CONNECTED As Integer = 2250
    Private DirSepChar As String = System.IO.Path.DirectorySeparatorChar.ToString()
    Private _origpath As String = ""
    ''' <summary>
    ''' Set from the first API probe: True when it reports ERROR_NOT_CONNECTED, even if no share
    ''' matches afterwards.
    ''' </summary>
    Private _local As Boolean = False
    ''' <summary>
    ''' Holds NO_ERROR after a successful lookup; otherwise it holds the code from the last API
    ''' call, e.g. ERROR_NOT_CONNECTED when no share matched a local path.
    ''' </summary>
    Private _error As Integer = NO_ERROR
    Private _fi As FileInfo = Nothing
    Private _di As DirectoryInfo = Nothing
    Private _isfile As Boolean = False

    ''' <summary>
    ''' Mirrors the native REMOTE_NAME_INFO layout, so PtrToStructure can read the string pointers
    ''' from the start of the returned buffer.
    ''' </summary>
    Private Structure _REMOTE_NAME_INFO
        Public lpUniversalName As IntPtr
        Public lpConnectionName As IntPtr
        Public lpRemainingPath As IntPtr
    End Structure

    ''' <summary>
    ''' The FileInfo or DirectoryInfo is built from the UNC name, but existence is tested on the
    ''' original path. A directory or missing path gets File = Nothing and Directory for the path
    ''' itself, and a failed lookup leaves both Nothing.
    ''' </summary>
    Private Sub New(ByVal Path As String)
        _origpath = Path
        GetUniversalName()
        If _error = NO_ERROR Then
            If Utilities.Assign(_isfile, System.IO.File.Exists(Path)) Then
                _fi = New FileInfo(_unc)
                _di = _fi.Directory
            Else
                _di = New DirectoryInfo(_unc)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when the lookup failed or the path is not an existing file.
    ''' </summary>
    Public Shared Function GetUNCFile(ByVal filepath As String) As FileInfo
        Return GetUNCPath(filepath).File
    End Function

    Public Shared Function GetUNCDir(ByVal filepath As String) As DirectoryInfo
        Return GetUNCPath(filepath).Directory
    End Function

    ''' <summary>
    ''' UNC is always assigned; the result is True only when LastError is NO_ERROR.
    ''' </summary>
    Public Shared Function GetUNCPath(ByVal FilePath As String, ByRef UNC As UNCPath) As Boolean
        UNC = GetUNCPath(FilePath)
        Return UNC IsNot Nothing AndAlso UNC.LastError = NO_ERROR
    End Function

    Public Shared Function GetUNCPath(ByVal FilePath As String) As UNCPath
        Return New UNCPath(FilePath)
    End Function

    ''' <summary>
    ''' Only drops the FileInfo and DirectoryInfo references; the native buffer is already freed
    ''' inside GetUniversalName.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Private Sub GetUniversalName()
        Dim _buffer As IntPtr = IntPtr.Zero
        _connect = ""
        _path = ""
        _unc = _origpath
        Try
            Dim _size As Integer = 0
            ' Size probe: with a dummy buffer and size 0, a mapped path is expected to answer
            ' ERROR_MORE_DATA and write the needed byte count into _size.
            _error = WNetGetUniversalName(_origpath, REMOTE_NAME_INFO_LEVEL, CType(IntPtr.Size, IntPtr), _size)
            If Utilities.Assign(_local, _error = ERROR_NOT_CONNECTED) Then
                Try
                    Dim _bestLength As Integer = -1
                    For Each mo As System.Management.ManagementObject In Utilities.Items
                        ' Prefix match that ignores case and ends at a separator. The longest
                        ' matching share path wins.
                        Dim sharePath As String = Convert.ToString(mo("Path"))
                        ' Example: for path "C:\Data\Reports\a.txt" and share Path "C:\Data" named
                        ' "DataShare", the lengths are 21 and 7, the prefixes are equal ignoring
                        ' case, and character 8 is a separator. So _connect becomes "\\" plus the
                        ' computer name plus "\DataShare", and _path is the last 14 characters,
                        ' "\Reports\a.txt". A share "C:\Dat" fails because character 7 is "a". The
                        ' length test makes the longest match win in any enumeration order.
                        If Len(sharePath) > _bestLength AndAlso UCase(Left(_origpath, Len(sharePath))) = UCase(sharePath) AndAlso _
                           (Len(_origpath) = Len(sharePath) OrElse Right(sharePath, 1) = DirSepChar OrElse Mid(_origpath, Len(sharePath) + 1, 1) = DirSepChar) Then
                            _bestLength = Len(sharePath)
                            _connect = DirSepChar & DirSepChar & My.Computer.Name & DirSepChar & mo("Name")
                            _path = Right(_origpath, Len(_origpath) - Len(mo("Path")))
                            ' A share path ending in a separator, such as "C:\", leaves the
                            ' remainder without a leading separator, so one is added.
                            If Len(_path) > 0 And Left(_path, 1) <> DirSepChar Then
                                _path = DirSepChar & _path
                            End If
                            _unc = _connect & _path
                            _error = NO_ERROR
                        End If
                    Next
                    ' Leaves whether or not a share matched; with no match, _unc stays the
                    ' original path and _error stays ERROR_NOT_CONNECTED. An exception during
                    ' enumeration is swallowed and falls through to checks that then do nothing.
                    Exit Sub
                Catch ex As Exception
                End Try
            End If
            ' Other probe codes skip this block, keeping _unc as the original path and the code in
            ' _error.
            If _error = ERROR_MORE_DATA Then
                _buffer = Marshal.AllocCoTaskMem(_size)
                ' The second call fills the buffer with the structure and the strings it points
                ' to; connection plus remaining path give the UNC name.
                If Utilities.Assign(_error, WNetGetUniversalName(_origpath, REMOTE_NAME_INFO_LEVEL, _buffer, _size)) = NO_ERROR Then
                    Dim r As _REMOTE_NAME_INFO = CType(Marshal.PtrToStructure(_buffer, GetType(_REMOTE_NAME_INFO)), _REMOTE_NAME_INFO)
                    _connect = Marshal.PtrToStringAuto(r.lpConnectionName)
                    _path = Marshal.PtrToStringAuto(r.lpRemainingPath)
                    _unc = _connect & _path
                    Exit Sub
                Else
                    ' The failing code stays in _error, and the exception propagates out of the
                    ' constructor and the factory.
                    Throw New Win32Exception(_error)
                End If
            End If
        Finally
            ' Runs on every exit, including each Exit Sub; when nothing was allocated, _buffer is
            ' still IntPtr.Zero.
            Marshal.FreeCoTaskMem(_buffer)
        End Try
    End Sub

#Region "UNCPath ObjectProperty:"
    Private _unc As String
    Public ReadOnly Property UNCName() As String
        Get
            Return _unc
        End Get
    End Property

    Private _connect As String
    Public ReadOnly Property Connection() As String
        Get
            Return _connect
        End Get
    End Property

    Private _path As String
    Public ReadOnly Property Path() As String
        Get
            Return _path
        End Get
    End Property

    Public ReadOnly Property OriginalPath() As String
        Get
            Return _origpath
        End Get
    End Property

    Public ReadOnly Property IsLocal() As Boolean
        Get
            Return _local
        End Get
    End Property

    Public ReadOnly Property LastError() As Integer
        Get
            Return _error
        End Get
    End Property

    Public ReadOnly Property IsFile As Boolean
        Get
            Return _isfile
        End Get
    End Property

    Public ReadOnly Property File As FileInfo
        Get
            Return _fi
        End Get
    End Property

    Public ReadOnly Property Directory As DirectoryInfo
        Get
            Return _di
        End Get
    End Property
#End Region

    Private disposedValue As Boolean = False        ' Dient zur Erkennung überflüssiger Aufrufe.

    ' IDisposable
    Private Sub Dispose(ByVal disposing As Boolean)
        ' Later calls change nothing; the string properties keep returning their values after
        ' disposal.
        If Not Me.disposedValue Then
            _fi = Nothing
            _di = Nothing
        End If
        Me.disposedValue = True
    End Sub

End Class
