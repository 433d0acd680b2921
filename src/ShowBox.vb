Imports System.ComponentModel

Public Class ShowBox
    ''' <summary>
    ''' One worker per grid row, indexes 0 to 100, so at most 101 URL types can be loaded.
    ''' </summary>
    Dim Bw(100) As BackgroundWorker
    Private Sub CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox.CheckedChanged
        For C As Integer = 0 To DGV.Rows.Count - 1
            DGV.Rows(C).Cells("selected").Value = CheckBox.Checked
        Next
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub ReLoadType()
        DGV.Rows.Clear()
        CheckBox.Checked = True
        For C As Integer = 0 To UrlTypes.Count - 1
            Dim T As UrlTypeStructure = UrlTypes(C)
            ' Cell order follows the column order. The button texts must match the values
            ' CellClick compares against.
            DGV.Rows.Add(True, T.UrlType, T.Api, T.Regex, "", "复制", "测试")
            Bw(C) = New BackgroundWorker
            Bw(C).WorkerSupportsCancellation = True
            AddHandler Bw(C).DoWork, AddressOf DoWorks
        Next
    End Sub

    Private Sub DoWorks(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim T As UrlTypeStructure = e.Argument
        ' Unchecked rows are skipped and keep the empty ShortUrl set before the run. Cells are read
        ' and written on the grid's own thread, as the user edits and the grid paints them there.
        If DGV.Invoke(Function() DGV.Rows(T.Index).Cells("selected").Value) = False Then
            Exit Sub
        End If
        ' Api and Regex come from the hidden grid columns of this row.
        T.Api = DGV.Invoke(Function() DGV.Rows(T.Index).Cells("Api").Value)
        T.Regex = DGV.Invoke(Function() DGV.Rows(T.Index).Cells("regex").Value)
        Dim u As String = GetShortUrl(T)
        ' A worker replaced by a later run (see MakeShortUrl_DoWork) drops its link.
        DGV.Invoke(Sub() If sender Is Bw(T.Index) Then DGV.Rows(T.Index).Cells("ShortUrl").Value = u)
    End Sub
    Private Sub DGV_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        Dim gv As DataGridView = CType(sender, DataGridView)
        Try
            ' Button cells are recognised by their text, not by column.
            If gv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "复制" Then
                Dim u As String = gv.Rows(e.RowIndex).Cells("ShortUrl").Value
                If u = "" Then Exit Sub
                Clipboard.SetText(u)
                MsgBox(u & "已经复制到粘贴板")
            End If
            If gv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "测试" Then
                Dim u As String = gv.Rows(e.RowIndex).Cells("ShortUrl").Value
                If u = "" Then Exit Sub
                Process.Start(u)
            End If
        Catch ex As Runtime.InteropServices.ExternalException
            ' A busy clipboard or a link that can't be opened is told to the user.
            MsgBox(ex.Message)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MakeShortUrl_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles MakeShortUrl.DoWork
        Dim T As New UrlTypeStructure
        T.Url = e.Argument
        DGV.Invoke(Sub()
                       For C As Integer = 0 To DGV.Rows.Count - 1
                           ' Cleared first so copy and open never act on a link from the previous run.
                           DGV.Rows(C).Cells("ShortUrl").Value = ""
                           ' A worker still busy with the previous run is replaced, so this run can start
                           ' the row again.
                           If Bw(C).IsBusy Then
                               Bw(C) = New BackgroundWorker
                               Bw(C).WorkerSupportsCancellation = True
                               AddHandler Bw(C).DoWork, AddressOf DoWorks
                           End If
                       Next
                   End Sub)
        For C As Integer = 0 To DGV.Rows.Count - 1
            T.Index = C
            ' The structure is boxed when passed as Object, so each worker gets its own copy with
            ' its own Index.
            Bw(C).RunWorkerAsync(T)
        Next
    End Sub
End Class
