Option Explicit On

Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO
Imports System.Threading

''' <summary>
''' Process-wide named stopwatches plus a shared list of text lines. The dictionary is only read or
''' changed inside m_Lock.
''' </summary>
Public Class AppStopWatch

    Private Shared m_Timers As Dictionary(Of String, _AppStopWatch) = New Dictionary(Of String, _AppStopWatch)
    Private Shared m_Lines As List(Of String) = New List(Of String)
    Private Shared m_Lock As Object = New Object

    ''' <summary>
    ''' A name is created on first use and reused afterwards, so time adds up across Start/Pause
    ''' pairs. Starting a watch that is already running throws unless bNest is true.
    ''' </summary>
    Public Shared Sub Start(ByVal sName As String, Optional ByVal bLog As Boolean = False, optional bNest As Boolean = false)
        ' The log line is written before the lock is taken. It uses 24-hour time with
        ' ten-thousandths of a second.
        If bLog Then Write(String.Format("{0} - start - {1}", Date.Now.ToString("HH:mm:ss:ffff"), sName))
        SyncLock m_Lock
            Dim sw As _AppStopWatch = Nothing
            If Not m_Timers.ContainsKey(sName) Then
                sw = New _AppStopWatch(sName)
                m_Timers.Add(sName, sw)
            Else
                sw = m_Timers(sName)
            End If
            If sw.IsRunning And Not bNest Then
                Throw New ApplicationException(String.Format("Stopwatch {0} already running", sName))
            Else
                sw.Start()
            End If
        End SyncLock
    End Sub

    Public Shared Sub Pause(ByVal sName As String, Optional ByVal bLog As Boolean = False)
        If bLog Then Write(String.Format("{0} - stop - {1}", Date.Now.ToString("HH:mm:ss:ffff"), sName))
        SyncLock m_Lock
            If Not m_Timers.ContainsKey(sName) Then
                Throw New ApplicationException(String.Format("{0} is not a valid stopwatch name", sName))
            Else
                m_Timers(sName).Pause()
            End If
        End SyncLock
    End Sub

    Public Shared Sub ResetAll()
        SyncLock m_Lock
                m_Timers.Clear()
                m_Lines.Clear()
        End SyncLock
    End Sub

    Public Sub Reset(ByVal sName As String)
        SyncLock m_Lock
            If Not m_Timers.ContainsKey(sName) Then
                Throw New ApplicationException(String.Format("{0} is not a valid stopwatch name", sName))
            Else
                Dim sw As _AppStopWatch = m_Timers(sName)
                If sw.IsRunning Then
                    Throw New ApplicationException(String.Format("Stopwatch {0} is running", sName))
                Else
                    sw.Reset()
                End If
            End If
        End SyncLock
    End Sub

    Public Shared Sub Dump(Optional ByVal sFile As String = Nothing)
        SyncLock m_Lock
            If sFile Is Nothing Then
                For Each line As String In m_Lines
                    Trace.WriteLine(line)
                Next
                For Each sw As _AppStopWatch In m_Timers.Values
                    ' Elapsed time is shown in seconds, so 1500 ms prints as 1.5.
                    Trace.WriteLine(String.Format("{0}: Count: {1}: {2}{3}", sw.Name, sw.Count, sw.ElapsedMilliseconds / 1000, IIf(sw.IsRunning, " - still running", "")))
                Next
            Else
                ' The file is opened for appending, so repeated dumps accumulate. Dump itself
                ' clears nothing.
                Using tw As TextWriter = New StreamWriter(sFile, True)
                    For Each line As String In m_Lines
                        tw.WriteLine(line)
                    Next
                    For Each sw As _AppStopWatch In m_Timers.Values
                        tw.WriteLine(String.Format("{0}: Count: {1}: {2}{3}", sw.Name, sw.Count, sw.ElapsedMilliseconds / 1000, IIf(sw.IsRunning, " - still running", "")))
                    Next
                End Using
            End If
        End SyncLock
    End Sub

    Public Shared Sub Write(ByVal s As String)
        SyncLock m_Lock
            m_Lines.Add(s)
        End SyncLock
    End Sub

    Public Shared Sub Write(ByVal s As String, ByVal args() As Object)
        Write(String.Format(s, args))
    End Sub


    ''' <summary>
    ''' Start and Pause hide the Stopwatch members of the same name, so nesting is only counted when
    ''' they are called through an _AppStopWatch reference.
    ''' </summary>
    Private Class _AppStopWatch : Inherits Stopwatch
        Dim m_iUsed As Integer = 0
        Dim m_iNestLevel = 0
        Dim m_sName As String = String.Empty

        Public ReadOnly Property Count As Integer
            Get
                Return m_iUsed
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return m_sName
            End Get
        End Property

        Public Sub New(ByVal sName As String)
            m_sName = sName
            [Stop]()
            Reset()
        End Sub

        ''' <summary>
        ''' Only the outermost Start and its matching Pause start and stop the clock. For example,
        ''' Start, nested Start, Pause, Pause runs once from the first Start to the last Pause, and
        ''' Count becomes 2.
        ''' </summary>
        Public Sub Start()
            m_iNestLevel += 1
            If m_iNestLevel = 1 Then MyBase.Start()
            m_iUsed += 1
        End Sub

        Public Sub Pause()
            m_iNestLevel -= 1
            ' A Pause without a matching Start drops the level below zero and throws.
            If m_iNestLevel < 0 Then Throw New ApplicationException(String.Format("Timer {0} nesting level exception", m_sName))
            If m_iNestLevel = 0 Then [Stop]()
        End Sub
    End Class

End Class
