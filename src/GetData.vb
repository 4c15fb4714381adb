''' <summary>
''' Downloads one page and reads what T_KOMOKU keeps of it: the title, the description, keywords,
''' author and generator meta tags, the host, the body's text and the links. When the page cannot be
''' fetched, GetTagInfo returns with every field left unset.
''' </summary>
Public Class GetData
    Private m_strUrl As String

    Public Title As String
    Public Description As String
    Public KeyWords As String
    Public Author As String
    Public Generator As String
    Public Domain As String
    Public Body As String
    Public Links As ArrayList

    Public Sub New(ByVal strUrl As String)
        m_strUrl = strUrl
    End Sub

    Public Sub GetTagInfo()
        Dim bytes() As Byte
        Dim strContentType As String
        Try
            Using client As New Net.WebClient
                Dim download As Threading.Tasks.Task(Of Byte()) = Threading.Tasks.Task.Run(Function() client.DownloadData(m_strUrl))
                ' The window keeps responding while the page is on its way.
                Do Until download.Wait(20)
                    Application.DoEvents()
                Loop
                bytes = download.Result
                strContentType = client.ResponseHeaders("Content-Type")
            End Using
        Catch ex As Exception
            Exit Sub
        End Try

        ' Scripts, styles and comments are not the page's text, and what they hold is no tag.
        Dim html As String = Regex.Replace(GetEncoding(strContentType, bytes).GetString(bytes), "<script.*?</script>|<style.*?</style>|<!--.*?-->", " ", RegexOptions.IgnoreCase Or RegexOptions.Singleline)

        Title = Decode(Regex.Match(html, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value)
        Description = ""
        KeyWords = ""
        Author = ""
        Generator = ""
        For Each meta As Match In Regex.Matches(html, "<meta\s[^>]*>", RegexOptions.IgnoreCase)
            Dim strContent As String = Decode(GetAttribute(meta.Value, "content"))
            Select Case GetAttribute(meta.Value, "name").ToLower
                Case "description"
                    Description = strContent
                Case "keywords"
                    KeyWords = strContent
                Case "author"
                    Author = strContent
                Case "generator"
                    Generator = strContent
            End Select
        Next
        Domain = New Uri(m_strUrl).Host

        Dim bodyMatch As Match = Regex.Match(html, "<body[^>]*>(.*)</body>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Body = Decode(Regex.Replace(If(bodyMatch.Success, bodyMatch.Groups(1).Value, html), "<[^>]*>", " "))

        Links = New ArrayList
        For Each anchor As Match In Regex.Matches(html, "<a\s[^>]*>", RegexOptions.IgnoreCase)
            If Regex.IsMatch(anchor.Value, "\shref\s*=", RegexOptions.IgnoreCase) Then
                Links.Add(Decode(GetAttribute(anchor.Value, "href")))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The charset that the Content-Type header declares, else the one a meta tag declares, else UTF-8.
    ''' </summary>
    Private Shared Function GetEncoding(ByVal strContentType As String, ByVal bytes() As Byte) As Text.Encoding
        Dim m As Match = Regex.Match(If(strContentType, ""), "charset\s*=\s*[""']?([\w\-]+)", RegexOptions.IgnoreCase)
        If Not m.Success Then
            Dim strHead As String = Text.Encoding.ASCII.GetString(bytes, 0, Math.Min(bytes.Length, 4096))
            m = Regex.Match(strHead, "<meta[^>]*charset\s*=\s*[""']?([\w\-]+)", RegexOptions.IgnoreCase)
        End If
        If m.Success Then
            Try
                Return Text.Encoding.GetEncoding(m.Groups(1).Value)
            Catch ex As ArgumentException
            End Try
        End If
        Return Text.Encoding.UTF8
    End Function

    Private Shared Function GetAttribute(ByVal strTag As String, ByVal strName As String) As String
        Dim m As Match = Regex.Match(strTag, "\s" & strName & "\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+))", RegexOptions.IgnoreCase)
        Return m.Groups(1).Value & m.Groups(2).Value & m.Groups(3).Value
    End Function

    ''' <summary>
    ''' Decodes entities and folds each run of white space into one space.
    ''' </summary>
    Private Shared Function Decode(ByVal strHtml As String) As String
        Return Regex.Replace(Net.WebUtility.HtmlDecode(strHtml), "\s+", " ").Trim
    End Function
End Class
