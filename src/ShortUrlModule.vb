Module ShortUrlModule
    ''' <summary>
    ''' The URL types the grid lists, one row each, filled by LoadUrlTypes.
    ''' </summary>
    Public UrlTypes As New List(Of UrlTypeStructure)

    ''' <summary>
    ''' Reads UrlTypes.txt from the current directory: UTF-8, one URL type a line, its name, Api and
    ''' Regex separated by tabs. A line with fewer fields is skipped.
    ''' </summary>
    Public Sub LoadUrlTypes()
        UrlTypes.Clear()
        For Each Line As String In File.ReadAllLines("UrlTypes.txt", Encoding.UTF8)
            Dim Fields() As String = Split(Line, vbTab)
            If Fields.Length < 3 Then Continue For
            Dim T As New UrlTypeStructure
            T.UrlType = Fields(0)
            T.Api = Fields(1)
            T.Regex = Fields(2)
            UrlTypes.Add(T)
        Next
    End Sub

    ''' <summary>
    ''' Asks the service at T.Api for a short link to T.Url and returns the first match of T.Regex in
    ''' its answer, or "" when nothing matches.
    ''' </summary>
    Public Function GetShortUrl(ByVal T As UrlTypeStructure) As String
        Dim W As New WebReqInfo
        W.Url = T.Api & Uri.EscapeDataString(T.Url)
        W = WebReq(W)
        Return Regex.Match(W.Content, T.Regex).Value
    End Function
End Module
