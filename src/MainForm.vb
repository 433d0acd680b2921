''' <summary>
''' Reads the URL types from UrlTypes.txt, then has ShowBox reload; Generate hands the long URL text
''' to ShowBox's MakeShortUrl worker.
''' </summary>
Public Class MainForm
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadUrlTypes()
        ShowBox.ReLoadType()
    End Sub

    Private Sub Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Generate.Click
        ' MakeShortUrl must be idle here, because BackgroundWorker.RunWorkerAsync throws while a
        ' previous run is still busy.
        ShowBox.MakeShortUrl.RunWorkerAsync(LongUrl.Text)
    End Sub
End Class
