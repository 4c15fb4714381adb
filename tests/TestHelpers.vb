''' <summary>
''' Serves pages on 127.0.0.1 for the tests, from a thread of its own. A page answers after Delay
''' milliseconds; a path it does not hold answers 404.
''' </summary>
Public Class PageServer
    Implements IDisposable
    Private ReadOnly m_listener As New Net.HttpListener
    Private ReadOnly m_pages As New Dictionary(Of String, Tuple(Of Byte(), String))
    Public ReadOnly BaseUrl As String
    Public ReadOnly Requests As New List(Of String)
    Public Delay As Integer

    Public Sub New()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        BaseUrl = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        probe.Stop()
        m_listener.Prefixes.Add(BaseUrl)
        m_listener.Start()
        Dim t As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Function Add(ByVal path As String, ByVal html As String, Optional ByVal encoding As Text.Encoding = Nothing, Optional ByVal contentType As String = "text/html; charset=utf-8") As String
        m_pages(path) = Tuple.Create(If(encoding, Text.Encoding.UTF8).GetBytes(html), contentType)
        Return BaseUrl & path
    End Function

    Private Sub Serve()
        Do
            Dim ctx As Net.HttpListenerContext
            Try
                ctx = m_listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Dim path As String = ctx.Request.Url.AbsolutePath.TrimStart("/"c)
            SyncLock Requests
                Requests.Add(path)
            End SyncLock
            Threading.Thread.Sleep(Delay)
            Dim page As Tuple(Of Byte(), String) = Nothing
            If m_pages.TryGetValue(path, page) Then
                ctx.Response.ContentType = page.Item2
                ctx.Response.OutputStream.Write(page.Item1, 0, page.Item1.Length)
            Else
                ctx.Response.StatusCode = 404
            End If
            ctx.Response.Close()
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_listener.Close()
    End Sub
End Class

''' <summary>
''' Answers, in order, the modal dialogs (message boxes too) that open while it runs: its timer ticks
''' inside their message loops. Answered counts the dialogs it answered; a dialog past the last
''' answer is cancelled and its caption kept in Unexpected, so that no test waits forever.
''' </summary>
Friend Class DialogAnswers
    Implements IDisposable
    Private ReadOnly m_answers As New Queue(Of Action(Of Form))
    Private ReadOnly m_timer As New Timer With {.Interval = 100}
    Private m_last As Form
    Public Answered As Integer
    Public ReadOnly Unexpected As New List(Of String)

    Public Sub New(ByVal ParamArray answers() As Action(Of Form))
        For Each answer As Action(Of Form) In answers
            m_answers.Enqueue(answer)
        Next
        AddHandler m_timer.Tick, AddressOf Tick
        m_timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f IsNot m_last)
        If dialog Is Nothing Then Return
        m_last = dialog
        If m_answers.Count = 0 Then
            Unexpected.Add(dialog.Text)
            dialog.DialogResult = DialogResult.Cancel
        Else
            Answered += 1
            m_answers.Dequeue()(dialog)
        End If
    End Sub

    Public Shared ReadOnly Yes As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.Yes
    Public Shared ReadOnly OK As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.OK

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub
End Class

''' <summary>
''' Each test starts on a fresh database and leaves the settings file and its windows as it found them.
''' </summary>
Public MustInherit Class MainFormTestBase
    Implements IDisposable
    Private ReadOnly m_ini As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BookMarkSeiri.ini")
    Private ReadOnly m_iniText As String = IO.File.ReadAllText(m_ini)
    Protected ReadOnly Server As New PageServer

    Protected Sub New()
        IO.File.Delete(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BookMarkSeiri.db"))
    End Sub

    ''' <summary>
    ''' Runs SQL with @p0, @p1... bound to values, on the database that the program makes on first use.
    ''' </summary>
    Protected Shared Function Db(ByVal strSQL As String, ByVal ParamArray values() As Object) As DataTable
        Select_Query("SELECT 0", C_BKCONN)
        Using cn As New SqliteConnection(C_BKCONN), cmd As New SqliteCommand(strSQL, cn)
            cn.Open()
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            Return dt
        End Using
    End Function

    Protected Shared Function AddBookmark(ByVal name As String, ByVal url As String, Optional ByVal bunruiCD As Integer = 0) As Integer
        Db("INSERT INTO T_KOMOKU (項目名, URL, BUNRUICD) VALUES (@p0, @p1, @p2)", name, url, bunruiCD)
        Return CInt(Db("SELECT MAX(ItemCD) FROM T_KOMOKU").Rows(0)(0))
    End Function

    Protected Shared Sub AddCategory(ByVal code As Integer, ByVal name As String, ByVal parentCD As Integer, ByVal tag As String)
        Db("INSERT INTO M_BUNRUI (BUNRUICD, NAME, PARENTCD, TAG, 表示順) VALUES (@p0, @p1, @p2, @p3, 0)", code, name, parentCD, tag)
    End Sub

    ''' <summary>
    ''' frmMain as the program opens it: made, shown, and its Load run.
    ''' </summary>
    Protected Shared Function OpenMain() As frmMain
        Dim main As New frmMain
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Protected Shared Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Function

    Protected Shared Function FindNode(ByVal main As frmMain, ByVal code As Integer) As TreeNode
        Return main.tvBunrui.Nodes.Find(code.ToString, True).Single()
    End Function

    ''' <summary>
    ''' Selects the category, then clicks the bookmark's row in the list, as a user does.
    ''' </summary>
    Protected Shared Sub ShowDetail(ByVal main As frmMain, ByVal bunruiCD As Integer, ByVal itemCD As Integer)
        main.tvBunrui.SelectedNode = FindNode(main, bunruiCD)
        Dim row As DataGridViewRow = main.dgvList.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(3).Value) = itemCD.ToString)
        CallPrivate(main, "dgvList_CellClick", main.dgvList, New DataGridViewCellEventArgs(0, row.Index))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Server.Dispose()
        IO.File.WriteAllText(m_ini, m_iniText)
    End Sub
End Class
