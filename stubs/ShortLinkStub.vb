''' <summary>
''' Stand-in for the public short-link services, which can't be reached from here. It listens on
''' 127.0.0.1: GET /api?url=LONGURL stores the long URL under a new code and answers the short link
''' http://127.0.0.1:PORT/CODE as plain text; GET /CODE redirects (302) to the stored long URL.
''' Usage: mono ShortLinkStub.exe [port]
''' </summary>
Public Module ShortLinkStub
    Const DefaultPort As Integer = 8765
    ''' <summary>
    ''' The stored long URLs; a link's code is its index here.
    ''' </summary>
    Dim Links As New List(Of String)

    Sub Main(ByVal Args() As String)
        Dim Port As Integer = DefaultPort
        If Args.Length > 0 Then Port = CInt(Args(0))
        Serve(Listen(Port))
    End Sub

    Public Function Listen(ByVal Port As Integer) As HttpListener
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        Return Listener
    End Function

    Public Sub Serve(ByVal Listener As HttpListener)
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Answer(Context.Request, Context.Response)
            Context.Response.Close()
        Loop
    End Sub

    Sub Answer(ByVal Request As HttpListenerRequest, ByVal Response As HttpListenerResponse)
        Dim Path As String = Request.Url.AbsolutePath.TrimStart("/"c)
        If Path = "api" Then
            Dim Url As String = Request.QueryString("url")
            Dim LongUrl As Uri = Nothing
            If Not Uri.TryCreate(Url, UriKind.Absolute, LongUrl) _
                OrElse (LongUrl.Scheme <> "http" AndAlso LongUrl.Scheme <> "https") Then
                Write(Response, 400, "url must be an absolute http or https URL")
                Return
            End If
            Links.Add(Url)
            Write(Response, 200, Request.Url.GetLeftPart(UriPartial.Authority) & "/" & (Links.Count - 1))
            Return
        End If
        Dim Index As Integer
        If Not Integer.TryParse(Path, Index) OrElse Index < 0 OrElse Index >= Links.Count Then
            Write(Response, 404, "unknown code")
            Return
        End If
        Response.Redirect(Links(Index))
    End Sub

    Sub Write(ByVal Response As HttpListenerResponse, ByVal Status As Integer, ByVal Text As String)
        Dim Body As Byte() = Encoding.UTF8.GetBytes(Text)
        Response.StatusCode = Status
        Response.ContentType = "text/plain; charset=utf-8"
        Response.OutputStream.Write(Body, 0, Body.Length)
    End Sub
End Module
