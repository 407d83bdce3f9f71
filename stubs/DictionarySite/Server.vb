' A small working replacement for the dictionary site that frmMain.InputWord asks, which can't be
' reached from here. It answers /search/List_dic.jsp?...&SearchText=<word> with a page whose td of
' class "sword" tells how many entries the word has in a hunspell word list.
' Usage: DictionarySite.exe http://127.0.0.1:8417/ [word list, by default /usr/share/hunspell/ko.dic]
Public Module Server
    Sub Main(args As String())
        Start(args(0), If(args.Length > 1, args(1), "/usr/share/hunspell/ko.dic"))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ' Serves at the prefix until the listener that it returns stops.
    Public Function Start(prefix As String, wordListPath As String) As HttpListener
        ' After a first line with the count, one entry a line: the word before "/". A word can stand on
        ' several lines. The list keeps its words decomposed (form D), so the words asked are too.
        Dim entries = IO.File.ReadLines(wordListPath).Skip(1).ToLookup(Function(line) line.Split("/"c)(0).Normalize(NormalizationForm.FormD))
        Dim listener As New HttpListener
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim answering As New Threading.Thread(Sub() Answer(listener, entries)) With {.IsBackground = True}
        answering.Start()
        Return listener
    End Function

    Private Sub Answer(listener As HttpListener, entries As ILookup(Of String, String))
        Try
            Do
                Dim context = listener.GetContext()
                Dim word = If(context.Request.QueryString("SearchText"), "")
                Dim page = $"<html><body><table><tr><td class=""sword"">‘{WebUtility.HtmlEncode(word)}’에 대한 검색 결과입니다.({entries(word.Normalize(NormalizationForm.FormD)).Count()}건) </td></tr></table></body></html>"
                Dim body = Encoding.UTF8.GetBytes(page)
                If context.Request.Url.AbsolutePath <> "/search/List_dic.jsp" Then context.Response.StatusCode = 404
                context.Response.ContentType = "text/html; charset=utf-8"
                context.Response.OutputStream.Write(body, 0, body.Length)
                context.Response.Close()
            Loop
        Catch stopped As HttpListenerException
        Catch stopped As ObjectDisposedException
        End Try
    End Sub
End Module
