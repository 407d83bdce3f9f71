' A plain stand-in for the Windows Forms WebBrowser, built in where it has no browser engine (Mono).
' It holds only what frmMain calls: Navigate fetches the page over HTTP, HtmlAgilityPack reads its
' elements, and DocumentCompleted is raised on the thread that called Navigate, as the browser does.
Public Class WebBrowser
    Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler

    Public Property Document As HtmlDocument

    Public Sub Navigate(url As Uri)
        Dim client As New Net.WebClient With {.Encoding = Text.Encoding.UTF8}
        AddHandler client.DownloadStringCompleted,
            Sub(sender, e)
                ' A page that could not be fetched completes as an empty document, like a browser's error page.
                Document = New HtmlDocument(If(e.Error Is Nothing, e.Result, ""))
                RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(url))
            End Sub
        client.DownloadStringAsync(url)
    End Sub
End Class

Public Class HtmlDocument
    Private ReadOnly page As New HtmlAgilityPack.HtmlDocument

    Public Sub New(html As String)
        page.LoadHtml(html)
    End Sub

    Public Function GetElementsByTagName(tagName As String) As List(Of HtmlElement)
        Return page.DocumentNode.Descendants(tagName.ToLowerInvariant()).Select(Function(node) New HtmlElement(node)).ToList()
    End Function
End Class

Public Class HtmlElement
    Private ReadOnly node As HtmlAgilityPack.HtmlNode

    Public Sub New(node As HtmlAgilityPack.HtmlNode)
        Me.node = node
    End Sub

    ' As in the browser, "className" asks for the class attribute.
    Public Function GetAttribute(attributeName As String) As String
        Return node.GetAttributeValue(If(attributeName = "className", "class", attributeName), "")
    End Function

    Public ReadOnly Property InnerText As String
        Get
            Return HtmlAgilityPack.HtmlEntity.DeEntitize(node.InnerText)
        End Get
    End Property
End Class
