Imports System.Net
Imports System.Collections.Specialized

''' <summary>
''' How the engine reaches the web: the registry value AccessType.
''' </summary>
Public Enum daemonInetAccessType
    ''' <summary>
    ''' The numbers matter because the constructor takes AccessType as a plain Integer and
    ''' CreateWebRequest compares it with these members; a value outside 0 to 2 matches no case, so
    ''' the request keeps the proxy that WebRequest.Create gave it.
    ''' </summary>
    NoProxy = 0
    WebProxy = 1
    DefaultProxy = 2
End Enum

''' <summary>
''' Builds the HttpWebRequest that HttpRequestResponse sends: credentials, proxy, protocol
''' version, content type, user agent and the InetTimeOut timeout (seconds).
''' </summary>
Public Class HttpBaseClass
    ''' <summary>
    ''' All ten settings are fixed at construction and read again on each CreateWebRequest call, so
    ''' one instance builds any number of requests with the same credentials, proxy and headers.
    ''' </summary>
    Private m_UserName As String
    Private m_UserPwd As String
    Private m_ProxyServer As String
    Private m_ProxyUserName As String
    Private m_ProxyUserPwd As String
    Private m_AccessType As Integer
    Private m_ProtocolMinor As Integer
    Private m_ContentType As String
    Private m_UserAgent As String
    Private m_Request As String

    Public Sub New(ByVal UserName As String, ByVal UserPwd As String, ByVal ProxyServer As String, ByVal ProxyUserName As String, ByVal ProxyUserPwd As String, _
                   ByVal AccessType As Integer, ByVal ProtocolMinor As Integer, ByVal ContentType As String, ByVal UserAgent As String, ByVal Request As String)
        m_UserName = UserName
        m_UserPwd = UserPwd
        m_ProxyServer = ProxyServer
        m_ProxyUserName = ProxyUserName
        m_ProxyUserPwd = ProxyUserPwd
        m_AccessType = AccessType
        m_ProtocolMinor = ProtocolMinor
        m_ContentType = ContentType
        m_UserAgent = UserAgent
        m_Request = Request
    End Sub

    ''' <summary>
    ''' The request string given at construction and the parameters are appended to the URI as
    ''' its query. A content length below 0 leaves the length unset.
    ''' </summary>
    Public Function CreateWebRequest(ByVal URI As String, ByVal Parameters As NameValueCollection, ByVal Method As String, ByVal ContentLength As Long) As HttpWebRequest
        ' m_Request is appended as it is. Each parameter's name and value are escaped with
        ' EscapeDataString and joined with ? if the text has no ? yet, and with & after that. For
        ' example, "x.pl" with a=1 and b=2 gives "x.pl?a=1&b=2". Parameters must not be Nothing;
        ' an empty collection adds nothing.
        Dim sUri As String = URI & m_Request
        For Each sKey As String In Parameters.Keys
            sUri &= If(sUri.Contains("?"), "&", "?") & System.Uri.EscapeDataString(sKey) & "=" & System.Uri.EscapeDataString(Parameters(sKey))
        Next

        Dim wr As HttpWebRequest = CType(WebRequest.Create(sUri), HttpWebRequest)
        wr.Method = Method
        wr.ContentType = m_ContentType
        ' Passing -1 suits requests with no body.
        If ContentLength >= 0 Then wr.ContentLength = ContentLength
        wr.UserAgent = m_UserAgent
        ' InetTimeOut is in seconds, so 30 gives 30000 ms for both the response timeout and stream
        ' reads; 0 or less keeps the framework defaults.
        If Utilities.InetTimeOut > 0 Then
            wr.Timeout = Utilities.InetTimeOut * 1000
            wr.ReadWriteTimeout = Utilities.InetTimeOut * 1000
        End If
        ' Only 0 selects HTTP/1.0; any other minor number gives HTTP/1.1.
        wr.ProtocolVersion = If(m_ProtocolMinor = 0, HttpVersion.Version10, HttpVersion.Version11)

        ' Either part being set is enough to send explicit credentials, with a missing part sent
        ' as an empty string; with both empty, the process's own Windows credentials are sent.
        If Not String.IsNullOrEmpty(m_UserName) OrElse Not String.IsNullOrEmpty(m_UserPwd) Then
            wr.Credentials = New NetworkCredential(If(m_UserName, ""), If(m_UserPwd, ""))
        Else
            wr.Credentials = CredentialCache.DefaultCredentials
        End If

        Select Case m_AccessType
            Case daemonInetAccessType.NoProxy
                wr.Proxy = Nothing
            Case daemonInetAccessType.WebProxy
                ' A proxy string of seven characters or fewer is ignored and the default proxy
                ' stays. A longer one must parse as an absolute URI, or New Uri throws.
                If Not String.IsNullOrEmpty(m_ProxyServer) AndAlso m_ProxyServer.Length > 7 Then
                    wr.Proxy = New WebProxy(New Uri(m_ProxyServer))
                    If Not String.IsNullOrEmpty(m_ProxyUserName) OrElse Not String.IsNullOrEmpty(m_ProxyUserPwd) Then
                        wr.Proxy.Credentials = New NetworkCredential(If(m_ProxyUserName, ""), If(m_ProxyUserPwd, ""))
                    End If
                End If
            Case daemonInetAccessType.DefaultProxy
                ' The system's proxy settings apply.
        End Select
        Return wr
    End Function
End Class
