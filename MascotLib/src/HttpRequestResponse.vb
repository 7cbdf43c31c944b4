' Sends one HTTP request per call and returns the reply, either as text (SendRequest) or, for a
' multipart reply, as one part written to a file (SendRequestMime). Credentials, proxy and
' protocol settings start from Utilities values when the object is created, and the properties can
' replace them before a send. Each send builds a new HttpBaseClass from the current field values,
' which then creates the HttpWebRequest. Failures are rethrown with their message, and
' WebExceptions get the "HTTP error: " prefix from CatchHttpExceptions.
Imports System.Net
Imports System.Collections.Specialized
Imports System.Text
Imports System.IO

Public Class HttpRequestResponse
	Private URI As String
	Private Request As String
	Private UserAgent As String
	Private UserName As String = Utilities.WebUserName
	Private UserPwd As String = Utilities.WebPassword
	Private ProxyServer As String = Utilities.InetProxy
	Private ProxyUsrName As String = Utilities.ProxyUserName
	Private ProxyUserPwd As String = Utilities.ProxyPassword
	Private RequestMethod As String = "GET"
	Private AccessType As Integer = Utilities.InetAccessType
	Private ProtocolMinor As Integer = Utilities.InetProtocolMinor
	Private ContentType As String = "text/html"

	Public Sub New(ByVal pRequest As String, ByVal pURI As String, ByVal pUserAgent As String)
		Request = pRequest
		URI = pURI
		UserAgent = pUserAgent
	End Sub

	Public Property HTTP_USER_NAME As String
		Get
			Return UserName
		End Get
		Set(ByVal Value As String)
			UserName = Value
		End Set
	End Property

	Public Property HTTP_USER_PASSWORD As String
		Get
			Return UserPwd
		End Get
		Set(ByVal Value As String)
			UserPwd = Value
		End Set
	End Property

	Public Property PROXY_SERVER As String
		Get
			Return ProxyServer
		End Get
		Set(ByVal Value As String)
			ProxyServer = Value
		End Set
	End Property

	Public Property PROXY_USERNAME As String
		Get
			Return ProxyUsrName
		End Get
		Set(ByVal Value As String)
			ProxyUsrName = Value
		End Set
	End Property

	Public Property PROXY_USERPWD As String
		Get
			Return ProxyUserPwd
		End Get
		Set(ByVal Value As String)
			ProxyUserPwd = Value
		End Set
	End Property

	Public Property REQUEST_METHOD As String
		Get
			Return RequestMethod
		End Get
		Set(ByVal Value As String)
			RequestMethod = Value
		End Set
	End Property

	Public Property ACCESS_TYPE As Integer
		Get
			Return AccessType
		End Get
		Set(ByVal Value As Integer)
			AccessType = Value
		End Set
	End Property

	Public Property PROTOCOL_MINOR As Integer
		Get
			Return ProtocolMinor
		End Get
		Set(ByVal Value As Integer)
			ProtocolMinor = Value
		End Set
	End Property

	Public Property CONTENT_TYPE As String
		Get
			Return ContentType
		End Get
		Set(ByVal Value As String)
			ContentType = Value
		End Set
	End Property

	''' <summary>
	''' A GET passes a content length of -1. A POST encodes sPostData as UTF-8 and writes it to the
	''' request body before the response is read. The result is True only for a status below 300,
	''' for example 200 gives True and 302 gives False. On failure sResponse receives the error
	''' message, which is also the text of the thrown exception.
	''' </summary>
	Public Function SendRequest(ByRef sResponse As String, ByRef sPostData As String) As Boolean
		Dim wrRequest As HttpWebRequest = Nothing
		Dim blnRetCode As Boolean = False
		Dim ReqParameters As New NameValueCollection
		Dim HttpCon As New HttpBaseClass(UserName, UserPwd, ProxyServer, ProxyUsrName, ProxyUserPwd, AccessType, ProtocolMinor, ContentType, UserAgent, Request)
		sResponse = ""
		Dim webResp As HttpWebResponse = Nothing

		Try
			Dim encoder As New UTF8Encoding

			If UCase(RequestMethod) = "GET" Then
				wrRequest = HttpCon.CreateWebRequest(URI, ReqParameters, RequestMethod, -1)
			ElseIf UCase(RequestMethod) = "POST" Then

				Dim byteSend() As Byte = encoder.GetBytes(sPostData)
				wrRequest = HttpCon.CreateWebRequest(URI, ReqParameters, RequestMethod, byteSend.Length)

				Dim newStream As Stream = wrRequest.GetRequestStream()
				newStream.Write(byteSend, 0, byteSend.Length)
				newStream.Close()
			End If

			webResp = CType(wrRequest.GetResponse, HttpWebResponse)

			Using strmreader As New StreamReader(webResp.GetResponseStream)
				sResponse = strmreader.ReadToEnd()
				strmreader.Close()
			End Using

			blnRetCode = CInt(webResp.StatusCode) < 300
			webResp.Close()
		Catch ex As WebException
			' The error's own response is closed before rethrowing so its connection is released.
			If ex.Response IsNot Nothing Then ex.Response.Close()
			Throw CatchHttpExceptions(InlineAssignHelper(sResponse, ex.Message))
		Catch ex As Exception
			Throw New Exception(InlineAssignHelper(sResponse, ex.Message))
		Finally
			HttpCon = Nothing
			If webResp IsNot Nothing Then webResp.Close()
		End Try

		Return blnRetCode
	End Function


	''' <summary>
	''' Takes the first line starting with "--" as the part boundary, then scans forward for one of
	''' three cases. A part whose filename matches resfile's base name is saved to sFilePath plus
	''' "." plus the text after the line's last "=": "filename=F001.dat" with sFilePath "C:\out\res"
	''' gives "C:\out\res.F001.dat". For a "fileset" request, a .csv part is saved to sFilePath. A
	''' Fatal Error HTML page is copied whole to sFilePath.
	''' </summary>
	Public Function SendRequestMime(ByVal sFilePath As String, ByVal sError As String, ByVal resfile As String) As String
		Dim ReqParameters As New NameValueCollection
		Dim webResp As HttpWebResponse

		Dim HttpCon As New HttpBaseClass(UserName, UserPwd, ProxyServer, ProxyUsrName, ProxyUserPwd, AccessType, ProtocolMinor, ContentType, UserAgent, Request)
		Dim sFileName As String = ""
		Dim FileN As Short = 0

		Try

			webResp = CType(HttpCon.CreateWebRequest(URI, ReqParameters, RequestMethod, -1).GetResponse, HttpWebResponse)

			Using strmreader As New StreamReader(webResp.GetResponseStream)
				Dim strIn As String = ""
				Dim boundary As String = ""

				' find boundary
				Do While strmreader.EndOfStream = False
					strIn = strmreader.ReadLine()
					If boundary = "" And Left(strIn, 2) = "--" Then
						boundary = strIn
						Exit Do
					End If
				Loop

				Do While strmreader.EndOfStream = False
					strIn = strmreader.ReadLine()

					If strIn.Contains("filename=" & Path.GetFileNameWithoutExtension(resfile)) Then
						Dim iLastEquals As Integer = InStrRev(strIn, "=", -1, CompareMethod.Text)
						Dim sExtension As String = Mid(strIn, iLastEquals + 1)

						sFileName = sFilePath & "." & sExtension
						FileN = FreeFile()
						FileOpen(FileN, sFileName, OpenMode.Output)

						Exit Do

					ElseIf resfile.Contains("fileset") AndAlso strIn.Contains("filename=") AndAlso strIn.Contains(".csv") Then
						sFileName = sFilePath
						FileN = FreeFile()
						FileOpen(FileN, sFileName, OpenMode.Output)

						Exit Do

					ElseIf strIn.Contains("<TITLE>Fatal Error</TITLE>") Then
						sFileName = sFilePath
						FileN = FreeFile()
						FileOpen(FileN, sFileName, OpenMode.Output)

						PrintLine(FileN, strIn)
						Do While strmreader.EndOfStream = False
							strIn = strmreader.ReadLine()
							PrintLine(FileN, strIn)
						Loop

						Exit Do
					End If
				Loop

				' read header lines
				Do While strmreader.EndOfStream = False
					strIn = strmreader.ReadLine()

					If strIn = "" Then Exit Do
				Loop

				'write the data
				boundary &= "--"
				Do While strmreader.EndOfStream = False
					strIn = strmreader.ReadLine()
					If strIn = boundary OrElse strIn & "--" = boundary Then Exit Do
					PrintLine(FileN, strIn)
				Loop
				strmreader.Close()
				FileClose(FileN)
				' Zeroed after closing so the Finally block does not close the file a second time;
				' it still closes the file if an exception stops the copy partway.
				FileN = 0
			End Using

			' A status of 300 or more returns an empty path even though a file may already have
			' been written.
			If CInt(webResp.StatusCode) >= 300 Then sFileName = ""
			webResp.Close()
		Catch ex As WebException
			Throw CatchHttpExceptions(InlineAssignHelper(sError, ex.Message))
		Catch ex As Exception
			Throw New Exception(InlineAssignHelper(sError, ex.Message))
		Finally
			HttpCon = Nothing
			If FileN <> 0 Then FileClose(FileN)
		End Try

		Return sFileName
	End Function

	Private Function CatchHttpExceptions(ByVal ErrMsg As String) As WebException
		ErrMsg = "HTTP error: " & ErrMsg
		CatchHttpExceptions = New Net.WebException(ErrMsg)
	End Function

	''' <summary>
	''' Assigns through the ByRef target and returns the same value, so the caller's error string
	''' and the new exception's message are set in one expression.
	''' </summary>
	Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
		target = value
		Return value
	End Function

End Class
