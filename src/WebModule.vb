' Sends an HTTP request and returns the same info structure with the response text and cookies
' filled in; CutData then pulls a piece out of such text between two markers. The cookie container
' passed in is reused and gains each response's cookies, so callers keep a session by passing back
' the returned Cookies.
Imports System.Text
Imports System.Net
Imports System.IO

Module WebModule
    Public Structure WebReqInfo
        Dim Cookies As CookieContainer
        Dim Content As String
        Dim PostData As String
        Dim Url As String
        Dim Encode As Encoding
        Dim ReUrl As String
        Dim Index As String
    End Structure
    Public Function WebReq(ByVal W As WebReqInfo) As WebReqInfo

        '设置HTTP对象信息
        ServicePointManager.Expect100Continue = False
        Dim Cookie As New CookieContainer
        '取cookie
        If W.Cookies IsNot Nothing Then
            Cookie = W.Cookies
        End If


        ' Nothing becomes empty, which also selects GET below and gives a zero ContentLength.
        If W.PostData Is Nothing Then W.PostData = ""
        Dim postBytes As Byte() = Encoding.UTF8.GetBytes(W.PostData) '处理乱码

        Dim request = TryCast(WebRequest.Create(W.Url), HttpWebRequest)
        request.KeepAlive = True
        request.CookieContainer = Cookie
        request.ContentType = "application/x-www-form-urlencoded"
        request.Referer = "http://beidou.baidu.com/tool/unitPreview.action?userId"
        request.UserAgent = "Mozilla/5.0 (Windows; U; Windows NT 6.1; ru; rv:1.9.2.3) Gecko/20100401 Firefox/4.0 (.NET CLR 3.5.30729)"
        request.ContentLength = postBytes.Length

        ' 发起请求
        request.Method = "POST"
        If W.PostData = "" Then
            request.Method = "GET"
        Else
            Dim requestStream As Stream = request.GetRequestStream()
            requestStream.Write(postBytes, 0, postBytes.Length)
            requestStream.Close()
        End If

        Dim response = DirectCast(request.GetResponse(), HttpWebResponse)
        ' The response's cookies join the container that was passed in, so the caller's own
        ' container object is updated as well.
        Cookie.Add(response.Cookies)
        Dim reader = New StreamReader(response.GetResponseStream(), Encoding.UTF8)
        Dim Content As String = reader.ReadToEnd()
        reader.Close()
        response.Close()

        W.Cookies = Cookie
        W.Content = Content
        Return W
    End Function
    ''' <summary>
    ''' Returns the text after the first StartStr up to the next EndStr, or empty if either marker
    ''' is missing; for example "a[b]c" with "[" and "]" splits to "b]c", then to "b".
    ''' </summary>
    Public Function CutData(ByVal Content As String, ByVal StartStr As String, ByVal EndStr As String) As String
        Dim s() As String
        s = Split(Content, StartStr, 2)
        If s.Length < 2 Then Return ""
        Content = s(1)
        s = Split(Content, EndStr, 2)
        If s.Length < 2 Then Return ""
        Return s(0)
    End Function

End Module
