' Stand-in for the URL shortener services and the update site that MURLS calls; it is not those
' services. It listens on 127.0.0.1 as an HTTP proxy (point http_proxy at it), gives each long URL
' a short code kept in memory, and answers in the form Form1.ShortenURL reads for each shortener.
' Usage: mono StubServer.exe PORT VERSION, where VERSION (major.minor.build) is the newest MURLS.
Module StubServer

    ''' <summary>
    ''' Each API as host and path, the shortener it answers for, and the query parameter that holds
    ''' the long URL. Without a parameter, the long URL follows the API path.
    ''' </summary>
    Private ReadOnly aryAPIs() As String = {
        "mobiletinyurl.com/create/ ad.ag url",
        "arm.in/arminize/ arm.in",
        "api.bit.ly/shorten bit.ly longUrl",
        "chilp.it/api.php chilp.it url",
        "api.fwd4.me/ fwd4.me url",
        "gkurl.us/api.php gkurl.us url",
        "ikr.me/api/ ikr.me url",
        "is.gd/api.php is.gd longurl",
        "api.j.mp/shorten j.mp longUrl",
        "krz.ch/ krz.ch url",
        "lin.io/ lin.io u",
        "api.linkee.com/1.0/shorten linkee.com input",
        "migre.me/api.txt migre.me url",
        "qurl.com/automate.php qurl.com url",
        "safe.mn/api/ safe.mn url",
        "short.ie/api short.ie url",
        "siteo.us/core.api/ siteo.us url",
        "slki.ru/api/add/ slki.ru url",
        "www.smfu.in/api/index.php smfu.in url",
        "tinyarro.ws/api-create.php tinyarro.ws url",
        "tinyurl.com/api-create.php tinyurl.com url",
        "to.ly/api.php to.ly longurl",
        "unfake.it/ unfake.it url",
        "ur.ly/new.txt ur.ly href",
        "urli.nl/api.php urli.nl url",
        "vl.am/api/shorten/plain/ vl.am",
        "api.voizle.com/ voizle.com u",
        "api.xr.com/api xr.com link",
        "metamark.net/api/rest/simple xrl.us long_url",
        "api.z.pe/new.txt z.pe href"}

    Private strVersion As String
    ' Short codes by shortener and long URL, so the same long URL keeps its code.
    Private ReadOnly dctCodes As New Dictionary(Of String, String)

    Sub Main(ByVal args() As String)
        strVersion = args(1)
        Dim lsnListener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        lsnListener.Start()
        Do
            Dim thrdClient As New Thread(AddressOf Serve)
            thrdClient.IsBackground = True
            thrdClient.Start(lsnListener.AcceptTcpClient())
        Loop
    End Sub

    Private Sub Serve(ByVal objClient As Object)
        Using tcpClient As TcpClient = objClient
            Try
                Dim stmStream As NetworkStream = tcpClient.GetStream()
                Dim strReader As New StreamReader(stmStream)
                ' The request line of a proxy request holds the absolute URL: GET http://is.gd/api.php?longurl=... HTTP/1.1
                Dim aryRequest() As String = (strReader.ReadLine() & "").Split(" "c)
                Do While strReader.ReadLine() <> ""
                Loop

                Dim uriRequest As Uri = Nothing
                Dim strBody As String = Nothing
                If aryRequest(0) = "GET" AndAlso aryRequest.Length > 1 AndAlso Uri.TryCreate(aryRequest(1), UriKind.Absolute, uriRequest) Then
                    strBody = Answer(uriRequest)
                End If

                Dim strHead As String = If(strBody Is Nothing, "HTTP/1.1 404 Not Found", "HTTP/1.1 200 OK")
                Dim bytBody() As Byte = Text.Encoding.UTF8.GetBytes(If(strBody, "Not Found"))
                Dim bytHead() As Byte = Text.Encoding.ASCII.GetBytes(strHead & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf &
                    "Content-Length: " & bytBody.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stmStream.Write(bytHead, 0, bytHead.Length)
                stmStream.Write(bytBody, 0, bytBody.Length)
            Catch ex As IOException
                ' The client went away, as MURLS does when Stop aborts a request.
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The body for a request to uriRequest, or Nothing where no API or file is there.
    ''' </summary>
    Private Function Answer(ByVal uriRequest As Uri) As String
        Dim strRequest As String = uriRequest.Host & uriRequest.AbsolutePath
        If strRequest = "updates.example/murls/update.txt" Then
            Return strVersion & vbLf
        End If

        For Each strAPI As String In aryAPIs
            Dim aryAPI() As String = strAPI.Split(" "c)
            Dim strLongURL As String
            Dim strShortener As String = aryAPI(1)
            If aryAPI.Length = 2 And strRequest.StartsWith(aryAPI(0)) Then
                ' The long URL is sent unencoded, so its own query, if any, is the request's.
                strLongURL = (uriRequest.Host & uriRequest.PathAndQuery).Substring(aryAPI(0).Length)
            ElseIf aryAPI.Length = 3 And strRequest = aryAPI(0) Then
                Dim colQuery As Specialized.NameValueCollection = HttpUtility.ParseQueryString(uriRequest.Query)
                strLongURL = colQuery(aryAPI(2))
                ' tinyarro.ws makes links on the host it is asked for, such as ta.gd.
                strShortener = If(colQuery("host"), strShortener)
            Else
                Continue For
            End If

            Dim uriLongURL As Uri = Nothing
            If Uri.TryCreate(strLongURL, UriKind.Absolute, uriLongURL) AndAlso (uriLongURL.Scheme = "http" Or uriLongURL.Scheme = "https") Then
                Return ShortLinkAnswer(strShortener, strShortener & "/" & ShortCode(strShortener, strLongURL))
            Else
                Return ErrorAnswer(strShortener)
            End If
        Next
        Return Nothing
    End Function

    Private Function ShortCode(ByVal strShortener As String, ByVal strLongURL As String) As String
        SyncLock dctCodes
            Dim strKey As String = strShortener & " " & strLongURL
            If Not dctCodes.ContainsKey(strKey) Then
                ' Codes count up in base 36 from 1000 (46656), one for each new long URL.
                Dim intNumber As Integer = 46656 + dctCodes.Count
                Dim strCode As String = ""
                Do While intNumber > 0
                    strCode = "0123456789abcdefghijklmnopqrstuvwxyz".Chars(intNumber Mod 36) & strCode
                    intNumber \= 36
                Loop
                dctCodes.Add(strKey, strCode)
            End If
            Return dctCodes(strKey)
        End SyncLock
    End Function

    ''' <summary>
    ''' The short link strLink (host/code) in the form strShortener's API gives it.
    ''' </summary>
    Private Function ShortLinkAnswer(ByVal strShortener As String, ByVal strLink As String) As String
        Select Case strShortener
            Case "ad.ag"
                Return strLink & vbLf
            Case "arm.in"
                Return "<html>" & vbLf & "<body>" & vbLf & "<p>Your short link is: " & strLink & "</p>" & vbLf & "</body>" & vbLf & "</html>" & vbLf
            Case "ikr.me"
                Return "ikr.me" & vbLf & "status: ok" & vbLf & "short url:" & vbLf & "http://" & strLink & vbLf
            Case "safe.mn"
                Return "ok" & vbLf & "http://" & strLink & vbLf
            Case "z.pe"
                Return "saved" & strLink.Substring("z.pe/".Length) & vbLf
            Case Else
                Return "http://" & strLink & vbLf
        End Select
    End Function

    Private Function ErrorAnswer(ByVal strShortener As String) As String
        Select Case strShortener
            Case "ad.ag"
                Return "<p>Error: not a valid URL</p>" & vbLf
            Case "arm.in"
                Return "<html>" & vbLf & "<body>" & vbLf & "<p>Invalid URL</p>" & vbLf & "</body>" & vbLf & "</html>" & vbLf
            Case "z.pe"
                Return "error: not a valid URL" & vbLf
            Case Else
                Return "Error: not a valid URL" & vbLf
        End Select
    End Function
End Module
