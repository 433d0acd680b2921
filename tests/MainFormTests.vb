''' <summary>
''' Drives the main form as the program starts it, against the short-link stand-in of stubs/.
''' </summary>
Public Class MainFormTests
    Const Port As Integer = 8766
    Const Api As String = "http://127.0.0.1:8766/api?url="
    Const LinkPattern As String = "http://127\.0\.0\.1:8766/\d+"
    Const LongUrl As String = "https://example.com/a/long/path?q=1&r=2"
    ''' <summary>
    ''' Two URL types of the stand-in, with a line of too few fields between them.
    ''' </summary>
    Shared ReadOnly TwoTypes() As String = {"一号" & vbTab & Api & vbTab & LinkPattern, "too few" & vbTab & Api, "二号" & vbTab & Api & vbTab & LinkPattern}

    Shared Sub New()
        Dim Listener As HttpListener = stubs.ShortLinkStub.Listen(Port)
        Dim Server As New Thread(Sub() stubs.ShortLinkStub.Serve(Listener))
        Server.IsBackground = True
        Server.Start()
    End Sub

    <Fact>
    Public Sub StartListsTheDataFileTypesAllCheckedAndSelectAllTogglesEveryRow()
        Using Form As MainForm = OpenMainForm(TwoTypes)
            Dim Grid As DataGridView = Form.ShowBox.DGV
            Assert.Equal({"一号", "二号"}, Values(Grid, "UrlType"))
            Assert.Equal({"True", "True"}, Values(Grid, "selected"))
            Form.ShowBox.CheckBox.Checked = False
            Assert.Equal({"False", "False"}, Values(Grid, "selected"))
            Form.ShowBox.CheckBox.Checked = True
            Assert.Equal({"True", "True"}, Values(Grid, "selected"))
        End Using
    End Sub

    <Fact>
    Public Sub GenerateFillsCheckedRowsWithALinkToTheLongUrlAndClearsThemOnTheNextRun()
        Using Form As MainForm = OpenMainForm(TwoTypes)
            Dim Grid As DataGridView = Form.ShowBox.DGV
            Grid.Rows(1).Cells("selected").Value = False
            Generate(Form, LongUrl)
            Assert.Equal(LongUrl, RedirectTarget(Grid.Rows(0).Cells("ShortUrl").Value))
            Assert.Equal("", Grid.Rows(1).Cells("ShortUrl").Value)

            Grid.Rows(0).Cells("selected").Value = False
            Generate(Form, LongUrl)
            Assert.Equal({"", ""}, Values(Grid, "ShortUrl"))
        End Using

        ' A run started while a row is still busy with the previous one runs every row again. The
        ' slow service holds the first request open until the second arrives, then closes both.
        Dim Slow As New TcpListener(IPAddress.Loopback, 8767)
        Slow.Start()
        Dim Holder As New Thread(Sub()
                                     Using First As TcpClient = Slow.AcceptTcpClient(), Second As TcpClient = Slow.AcceptTcpClient()
                                     End Using
                                     Slow.Stop()
                                 End Sub)
        Holder.IsBackground = True
        Holder.Start()
        Using Form As MainForm = OpenMainForm("慢" & vbTab & "http://127.0.0.1:8767/?url=" & vbTab & LinkPattern, TwoTypes(0))
            Form.LongUrl.Text = "https://example.com/first"
            Form.Generate.PerformClick()
            Do While Form.ShowBox.MakeShortUrl.IsBusy
                Application.DoEvents()
            Loop
            Generate(Form, LongUrl)
            Assert.Equal(LongUrl, RedirectTarget(Form.ShowBox.DGV.Rows(1).Cells("ShortUrl").Value))
        End Using
    End Sub

    <Fact>
    Public Sub ARowStaysEmptyWhenItsServiceFailsOrItsAnswerDoesNotMatch()
        Using Form As MainForm = OpenMainForm("无此服务" & vbTab & "http://127.0.0.1:8766/api/none?url=" & vbTab & LinkPattern, "不匹配" & vbTab & Api & vbTab & "https://\w+\.gd/\w+")
            Generate(Form, LongUrl)
            Assert.Equal({"", ""}, Values(Form.ShowBox.DGV, "ShortUrl"))
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsTheRowsLinkOnTheClipboardAndDoesNothingForAnEmptyRow()
        Using Form As MainForm = OpenMainForm(TwoTypes)
            Dim Grid As DataGridView = Form.ShowBox.DGV
            Dim Link As String = "http://127.0.0.1:8766/42"
            Grid.Rows(0).Cells("ShortUrl").Value = Link
            ' MsgBox is modal: the timer closes every message box that opens and counts them.
            Dim Closed As Integer = 0
            Using Closer As New System.Windows.Forms.Timer
                Closer.Interval = 100
                AddHandler Closer.Tick, Sub()
                                            For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(F) F IsNot Form).ToList()
                                                Box.Close()
                                                Closed += 1
                                            Next
                                        End Sub
                Closer.Start()
                ClickCell(Grid, 0, "copyurl")
                Assert.Equal(Link, Clipboard.GetText())
                Assert.Equal(1, Closed)

                Clipboard.SetText("before")
                ClickCell(Grid, 1, "copyurl")
                Assert.Equal("before", Clipboard.GetText())
                Assert.Equal(1, Closed)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Writes UrlTypes.txt with these lines into a new folder, makes it the current directory, and
    ''' shows the main form, whose Load reads it.
    ''' </summary>
    Private Shared Function OpenMainForm(ByVal ParamArray Lines() As String) As MainForm
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        File.WriteAllLines(Path.Combine(Folder, "UrlTypes.txt"), Lines)
        Environment.CurrentDirectory = Folder
        Dim Form As New MainForm
        Form.Show()
        Return Form
    End Function

    Private Shared Function Values(ByVal Grid As DataGridView, ByVal Column As String) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells(Column).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Presses 生成 with this long URL and waits, with a time limit, until every worker is done.
    ''' </summary>
    Private Shared Sub Generate(ByVal Form As MainForm, ByVal Url As String)
        Form.LongUrl.Text = Url
        Form.Generate.PerformClick()
        Dim Workers() As BackgroundWorker = GetType(ShowBox).GetField("Bw", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form.ShowBox)
        Dim Limit As DateTime = DateTime.Now.AddSeconds(20)
        Do While Form.ShowBox.MakeShortUrl.IsBusy OrElse Workers.Any(Function(W) W IsNot Nothing AndAlso W.IsBusy)
            Assert.True(DateTime.Now < Limit, "the workers did not finish in time")
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' The address the stand-in redirects this short link to.
    ''' </summary>
    Private Shared Function RedirectTarget(ByVal Link As String) As String
        Dim Request As HttpWebRequest = WebRequest.Create(Link)
        Request.AllowAutoRedirect = False
        Using Response As HttpWebResponse = Request.GetResponse()
            Assert.Equal(HttpStatusCode.Redirect, Response.StatusCode)
            Return Response.Headers("Location")
        End Using
    End Function

    ''' <summary>
    ''' Raises the grid's CellClick on this cell, as a mouse click on it does.
    ''' </summary>
    Private Shared Sub ClickCell(ByVal Grid As DataGridView, ByVal Row As Integer, ByVal Column As String)
        Dim OnCellClick As MethodInfo = GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        OnCellClick.Invoke(Grid, {New DataGridViewCellEventArgs(Grid.Columns(Column).Index, Row)})
    End Sub
End Class
