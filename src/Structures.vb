''' <summary>
''' Plain value structures for link data; UrlTypeStructure carries one service's name, API and
''' pattern, plus Index, the grid row its background result is written back to.
''' </summary>
Public Structure ShortUrl
    Dim Url As String
    Dim StartTime As DateTime
    Dim EndTime As DateTime
    Dim Pass As String
    Dim ClickLimit As Integer
End Structure

Public Structure TaoUrl
    Dim Url As String
    Dim Ref As String
    Dim Pid As String
    Dim Iid As String
    Dim CheckIP As Boolean
End Structure

Public Structure UrlTypeStructure
    Dim UrlType As String
    Dim Url As String
    Dim Api As String
    Dim Regex As String
    Dim Index As Integer
End Structure
