''' <summary>
''' GetData's reading of pages served on 127.0.0.1.
''' </summary>
Public Class GetDataTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test and disposes it afterwards, so each
    ''' test gets its own server, with its own pages and request log.
    ''' </summary>
    Private ReadOnly Server As New PageServer

    ''' <summary>
    ''' GetTagInfo returns only after the download has finished or failed, so the fields are final
    ''' when Fetch returns.
    ''' </summary>
    Private Shared Function Fetch(ByVal url As String) As GetData
        Dim data As New GetData(url)
        data.GetTagInfo()
        Return data
    End Function

    <Fact>
    Public Sub GetTagInfo_DecodesByTheHeaderCharset_ThenAMetaCharset_ElseUtf8()
        ' The four pages test each step of GetEncoding in turn. The header's Shift_JIS beats a
        ' meta that says euc-jp. An http-equiv content attribute counts as a meta charset. A
        ' single-quoted charset is read. A page with no charset falls back to UTF-8. Any wrong
        ' choice garbles the Japanese text and fails the test.
        Dim sjis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")
        Dim page As String = "<html><head>{0}<title>日本語のページ</title></head><body>本文です</body></html>"
        Dim pages() As GetData = {
            Fetch(Server.Add("header", String.Format(page, "<meta charset=""euc-jp"">"), sjis, "text/html; charset=Shift_JIS")),
            Fetch(Server.Add("meta", String.Format(page, "<meta http-equiv=""Content-Type"" content=""text/html; charset=EUC-JP"">"), Text.Encoding.GetEncoding("euc-jp"), "text/html")),
            Fetch(Server.Add("meta5", String.Format(page, "<meta charset='shift_jis'>"), sjis, "text/html")),
            Fetch(Server.Add("none", String.Format(page, ""), Text.Encoding.UTF8, "text/html"))}
        Assert.All(pages, Sub(d) Assert.Equal("日本語のページ 本文です", d.Title & " " & d.Body))
    End Sub

    <Fact>
    Public Sub GetTagInfo_ReadsTitle_MetaTags_BodyText_AndLinks()
        ' A script holds an anchor tag, which must not become a link. The nameless anchor's text
        ' "2" stays in Body, but the anchor adds no link. &nbsp; decodes to U+00A0, which \s folds
        ' into one space.
        Dim d As GetData = Fetch(Server.Add("page", "<HTML><HEAD><Title>A &amp; B</Title>" &
            "<META CONTENT=""説明"" NAME=""Description""><meta name='keywords' content='vb, net'>" &
            "<meta name=""author"" content=""著者""><meta name=""generator"" content=""gen 1.0"">" &
            "<style>p { color: red }</style><script>var x = '<a href=""no"">';</script></HEAD>" &
            "<BODY><h1>見出し</h1><!-- 注釈 --><p>一&nbsp;行&lt;目&gt;</p><script type=""text/javascript"">alert(1)</script>" &
            "<a href=""http://one/"">1</a> <a name=""x"">2</a> <A HREF='two.html?a=1&amp;b=2'>3</A></BODY></HTML>"))
        Assert.Equal({"A & B", "説明", "vb, net", "著者", "gen 1.0", "127.0.0.1", "見出し 一 行<目> 1 2 3"},
                     {d.Title, d.Description, d.KeyWords, d.Author, d.Generator, d.Domain, d.Body})
        Assert.Equal({"http://one/", "two.html?a=1&b=2"}, d.Links.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub GetTagInfo_LeavesEveryFieldUnset_WhenThePageCannotBeFetched()
        ' The cases are a 404, a refused port and an unparsable URL. Each one throws inside
        ' GetTagInfo's Try, so the method exits before it assigns any field.
        For Each url As String In {Server.BaseUrl & "missing", "http://127.0.0.1:1/", "not a url"}
            Dim d As GetData = Fetch(url)
            Assert.True(d.Title Is Nothing AndAlso d.Domain Is Nothing AndAlso d.Body Is Nothing AndAlso d.Links Is Nothing, url)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Dispose()
    End Sub
End Class
