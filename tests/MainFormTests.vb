''' <summary>
''' The jobs of frmMain, each through the form as the program opens it, on a fresh database.
''' </summary>
Public Class MainFormTests
    Inherits MainFormTestBase

    ''' <summary>
    ''' The form's values are typed into the dialog and OK is clicked, so they pass through
    ''' btnOK_Click and Val exactly as a user's input would.
    ''' </summary>
    Private Shared Sub FillBunrui(ByVal f As Form, ByVal name As String, ByVal tag As String, ByVal order As Integer)
        Dim d As frmBunruiDetail = DirectCast(f, frmBunruiDetail)
        d.txt項目名.Text = name
        d.txtTAG.Text = tag
        d.txt表示順.Text = order.ToString
        d.btnOK.PerformClick()
    End Sub

    ''' <summary>
    ''' importance is the cmb重要度 index: 0 is none and 3 is 高.
    ''' </summary>
    Private Shared Sub FillItem(ByVal f As Form, ByVal name As String, ByVal url As String, ByVal comment As String, ByVal importance As Integer)
        Dim d As frmItemDetail = DirectCast(f, frmItemDetail)
        d.txt項目名.Text = name
        d.txtURL.Text = url
        d.txtコメント.Text = comment
        d.cmb重要度.SelectedIndex = importance
        d.btnOK.PerformClick()
    End Sub

    ''' <summary>
    ''' Drops a category's node, or a bookmark's ItemCD, on the target node, as the mouse would.
    ''' </summary>
    Private Shared Sub Drop(ByVal main As frmMain, ByVal data As Object, ByVal target As TreeNode)
        ' EnsureVisible expands and scrolls so that Bounds describes a drawn row. The point is 2
        ' pixels in from the left edge, halfway down the row. It is converted to screen
        ' coordinates because DragEventArgs carries screen coordinates, as a real drop does.
        target.EnsureVisible()
        Dim p As Drawing.Point = main.tvBunrui.PointToScreen(New Drawing.Point(target.Bounds.X + 2, target.Bounds.Y + target.Bounds.Height \ 2))
        CallPrivate(main, "tvBunrui_DragDrop", main.tvBunrui, New DragEventArgs(New DataObject(data), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Move))
    End Sub

    ''' <summary>
    ''' Category 2 is a child of category 1.
    ''' </summary>
    <Fact>
    Public Sub Start_ShowsRootWithItsCategories_TheGrids_AndTheSearchBoxWidth()
        AddCategory(1, "ニュース", 0, "")
        AddCategory(2, "国内", 1, "")
        Using main As frmMain = OpenMain()
            Dim root As TreeNode = main.tvBunrui.Nodes.Cast(Of TreeNode)().Single()
            ' The root's text is the ROOTNAME setting, and its children are keyed by BUNRUICD as
            ' text.
            Assert.Equal("ブックマーク", root.Text)
            Assert.Equal("国内", root.Nodes("1").Nodes("2").Text)
            Assert.Equal(4, main.dgvList.Columns.Count)
            Assert.Equal(1, main.dgvDetail.Columns.Count)
            ' The laid-out width of the search box, which Mono sizes by its text unless held.
            Assert.Equal({200, 200}, {main.tool検索Text.TextBox.Width, main.tool検索Text.Bounds.Width})
        End Using
    End Sub

    <Fact>
    Public Sub SelectCategory_ListsItsBookmarks_AndClickShowsTheDetailRows()
        ' The bookmark filed under category 0 must not appear when category 1 is selected, so the
        ' list holds only one row.
        AddCategory(1, "VB", 0, "")
        Dim itemCD As Integer = AddBookmark("入門", "http://vb/", 1)
        Db("UPDATE T_KOMOKU SET TITLE = @p0, KEYWORD = @p1, 重要度 = 3 WHERE ItemCD = @p2", "VB入門", "vb", itemCD)
        AddBookmark("他", "http://other/", 0)
        Using main As frmMain = OpenMain()
            ShowDetail(main, 1, itemCD)
            Assert.Equal(1, main.dgvList.Rows.Count)
            Assert.Equal("VB入門", main.dgvList.Rows(0).Cells(1).Value)
            Dim rows As DataGridViewRowCollection = main.dgvDetail.Rows
            ' The detail grid shows one row per field, 13 in all. The first seven are 項目名, TITLE,
            ' DESCRIPTION, KEYWORD, URL, コメント and 重要度. 重要度 3 is shown as 高.
            Assert.Equal(13, rows.Count)
            Assert.Equal({"入門", "VB入門", "", "vb", "http://vb/", "", "高"}, rows.Cast(Of DataGridViewRow)().Take(7).Select(Function(r) CStr(r.Cells(0).Value)))
            ' Empty DESCRIPTION, AUTHOR and GENERATOR rows are hidden; KEYWORD has a value.
            Assert.Equal({False, True, False, False}, {rows(2).Visible, rows(3).Visible, rows(8).Visible, rows(9).Visible})

            ' Header clicks: the detail keeps its row order, and the list's header with no row selected shows nothing.
            CallPrivate(main.dgvDetail, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(0, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
            ' Row 12 holds the ItemCD.
            Assert.Equal({"入門", itemCD.ToString}, {CStr(rows(0).Cells(0).Value), CStr(rows(12).Cells(0).Value)})
            main.dgvList.ClearSelection()
            ' Row index -1 is the header. The detail must still show its 13 rows afterwards, which
            ' proves the click showed nothing new.
            CallPrivate(main, "dgvList_CellClick", main.dgvList, New DataGridViewCellEventArgs(0, -1))
            Assert.Equal(13, rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Category_AddFromMenuAndTreeMenu_EditFromToolbar_DragInTheSameSession_DeleteWithItsChildren()
        Using main As frmMain = OpenMain()
            ' A category added from the menu while the root is selected gets PARENTCD 0, as
            ' checked further down.
            main.tvBunrui.SelectedNode = main.tvBunrui.Nodes(0)
            Using New DialogAnswers(Sub(f) FillBunrui(f, "ニュース", "news", 2))
                main.mnu分類追加.PerformClick()
            End Using
            ' The first category of a new database gets code 1.
            Assert.Equal("ニュース", FindNode(main, 1).Text)
            main.tvBunrui.SelectedNode = FindNode(main, 1)
            Using New DialogAnswers(Sub(f) FillBunrui(f, "国内", "", 0))
                ' The tree's context menu adds the new category under the selected node, so the
                ' new category 2 gets PARENTCD 1.
                main.cm分類追加.PerformClick()
            End Using
            ' Mono.Data.Sqlite returns SQLite integers as Long, hence 1L.
            Assert.Equal(1L, Db("SELECT PARENTCD FROM M_BUNRUI WHERE BUNRUICD = 2").Rows(0)(0))

            Dim shown As String = Nothing
            main.tvBunrui.SelectedNode = FindNode(main, 1)
            Using New DialogAnswers(Sub(f)
                                        shown = DirectCast(f, frmBunruiDetail).txtTAG.Text
                                        FillBunrui(f, "経済", "economy,株", 3)
                                    End Sub)
                ' The edit dialog must open filled with the stored TAG, "news", before FillBunrui
                ' overwrites it.
                main.tool分類編集.PerformClick()
            End Using
            Assert.Equal("news", shown)
            Dim row As DataRow = Db("SELECT * FROM M_BUNRUI WHERE BUNRUICD = 1").Rows(0)
            ' The columns are compared as text, so the Long values of 表示順 and PARENTCD need no
            ' casts. PARENTCD stays 0 because editing does not move a category.
            Assert.Equal({"経済", "economy,株", "3", "0"}, {row("NAME"), row("TAG"), row("表示順"), row("PARENTCD")}.Select(Function(v) v.ToString))
            Assert.Equal("経済", FindNode(main, 1).Text)

            ' Categories added and renamed in this session are dragged without a restart.
            Drop(main, AddBookmark("記事", "http://news/"), FindNode(main, 2))
            ' Category 2 goes to the root first. Category 1 is then no longer an ancestor of 2, so
            ' 1 can be dropped onto 2. Without this step that drop would be refused, as the next
            ' test shows.
            Drop(main, FindNode(main, 2), main.tvBunrui.Nodes(0))
            Drop(main, FindNode(main, 1), FindNode(main, 2))
            Assert.Equal(2L, Db("SELECT BUNRUICD FROM T_KOMOKU").Rows(0)(0))
            row = Db("SELECT * FROM M_BUNRUI WHERE BUNRUICD = 1").Rows(0)
            Assert.Equal({"経済", "economy,株", "2"}, {row("NAME"), row("TAG"), row("PARENTCD")}.Select(Function(v) v.ToString))

            main.tvBunrui.SelectedNode = FindNode(main, 2)
            ' The answers are Yes to the delete prompt, then OK to the message that follows.
            Using New DialogAnswers(DialogAnswers.Yes, DialogAnswers.OK)
                main.cm分類削除.PerformClick()
            End Using
            ' Deleting category 2 also removed its child, category 1.
            Assert.Empty(main.tvBunrui.Nodes(0).Nodes)
            ' The deleted category's bookmark, still listed, shows no detail when clicked.
            CallPrivate(main, "dgvList_CellClick", main.dgvList, New DataGridViewCellEventArgs(0, 0))
            ' The clicked bookmark's row no longer exists in the database, so the detail grid
            ' stays empty.
            Assert.Equal(0, main.dgvDetail.Rows.Count)
        End Using
        ' After the form closes, both tables are empty. The bookmark filed under the deleted
        ' category went with it.
        Assert.Equal(0L, Db("SELECT (SELECT COUNT(*) FROM M_BUNRUI) + (SELECT COUNT(*) FROM T_KOMOKU)").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Drag_CategoryOntoANewerOne_AndBookmarkOntoACategory_KeptAtTheNextStart()
        ' Category 2 has the higher code, so after the drop a parent has a larger code than its
        ' child.
        AddCategory(1, "A", 0, "")
        AddCategory(2, "B", 0, "")
        Dim itemCD As Integer = AddBookmark("X", "http://x/")
        Using main As frmMain = OpenMain()
            Drop(main, FindNode(main, 1), FindNode(main, 2))
            Assert.Same(FindNode(main, 2), FindNode(main, 1).Parent)
            ' A bookmark is dragged as its ItemCD, an Integer.
            Drop(main, itemCD, FindNode(main, 2))
            ' A category cannot go under its own descendant.
            Drop(main, FindNode(main, 2), FindNode(main, 1))
        End Using
        ' PARENTCD is {2, 0} in code order: category 1 sits under 2, and 2 stays at the root.
        Assert.Equal({2L, 0L}, Db("SELECT PARENTCD FROM M_BUNRUI ORDER BY BUNRUICD").Rows.Cast(Of DataRow)().Select(Function(r) r(0)))
        Assert.Equal(2L, Db("SELECT BUNRUICD FROM T_KOMOKU").Rows(0)(0))
        Using main As frmMain = OpenMain()
            ' The tree is rebuilt from the database and still puts category 1 under category 2,
            ' even though the parent's code is the larger one.
            Assert.Equal("A", main.tvBunrui.Nodes(0).Nodes("2").Nodes("1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddBookmark_StoresThePage_AndFilesItUnderTheBestMatchingCategory()
        ' Category 2's tags, "VB" and ".NET", both occur in the new page. Java does not, so the
        ' bookmark is filed under 2.
        AddCategory(1, "Java", 0, "Java")
        AddCategory(2, "VB", 0, "VB,.NET")
        AddBookmark("前", Server.BaseUrl & "older")
        Dim url As String = Server.Add("vb", "<html><head><title>VB.NET 入門</title><meta name=""description"" content=""VB の入門"">" &
                                       "<meta name=""keywords"" content=""VB,.NET""></head><body><p>Visual Basic &amp; .NET</p><a href=""http://a/"">a</a></body></html>")
        Using main As frmMain = OpenMain()
            Using answers As New DialogAnswers(Sub(f) FillItem(f, "入門", url, "メモ", 0))
                main.tool項目追加.PerformClick()
                ' The only dialog expected is the item dialog.
                Assert.Empty(answers.Unexpected)
            End Using
        End Using
        Dim row As DataRow = Db("SELECT * FROM T_KOMOKU WHERE URL = @p0", url).Rows(0)
        ' Entities are decoded in BODY, and the anchor text "a" is kept. Each link is stored
        ' followed by a CRLF.
        Assert.Equal({"入門", "メモ", "VB.NET 入門", "VB の入門", "VB,.NET", "127.0.0.1", "Visual Basic & .NET a", "http://a/" & vbCrLf, "2"},
                     {"項目名", "コメント", "TITLE", "DESCRIPTION", "KEYWORD", "ドメイン", "BODY", "LINKS", "BUNRUICD"}.Select(Function(c) row(c).ToString))
        ' TOP 1 took only the newest row: the older bookmark was not fetched.
        Assert.Equal({"vb"}, Server.Requests)
    End Sub

    <Fact>
    Public Sub AddBookmark_IsRefusedPastTenBookmarks_OrThirtyDaysAfterTheFirst()
        ' Ten bookmarks still allow an add. The eleventh bookmark makes the limit refuse the
        ' dialog.
        For i As Integer = 1 To 10
            AddBookmark("b" & i, "http://b/")
        Next
        Using main As frmMain = OpenMain()
            ' The result counts the dialogs answered: 1 means the add dialog opened, 0 means it
            ' was refused. Cancelling ensures nothing is added.
            Dim opened As Func(Of Integer) = Function()
                                                 Using answers As New DialogAnswers(Sub(f) f.DialogResult = DialogResult.Cancel)
                                                     main.mnu項目追加.PerformClick()
                                                     Return answers.Answered
                                                 End Using
                                             End Function
            Assert.Equal(1, opened())
            AddBookmark("b11", "http://b/")
            Assert.Equal(0, opened())
            ' Only ItemCD 1 remains, which is under the count limit again.
            Db("DELETE FROM T_KOMOKU WHERE ItemCD > 1")
            Assert.Equal(1, opened())
            ' 登録日 is stored as yyyyMMdd text. Forty days back is past the thirty-day limit, so the
            ' dialog is refused again.
            Db("UPDATE T_KOMOKU SET 登録日 = @p0", Now.AddDays(-40).ToString("yyyyMMdd"))
            Assert.Equal(0, opened())
        End Using
    End Sub

    <Fact>
    Public Sub EditBookmark_SavesTheDialog_AndFetchesThePageAgain()
        Dim itemCD As Integer = AddBookmark("旧", "http://old/")
        Dim url As String = Server.Add("new", "<html><head><title>新ページ</title></head><body>本文</body></html>")
        Using main As frmMain = OpenMain()
            ShowDetail(main, 0, itemCD)
            Dim shown As String = Nothing
            Using New DialogAnswers(Sub(f)
                                        ' The window title and the current name are joined, so
                                        ' "編集旧" proves both.
                                        shown = f.Text & DirectCast(f, frmItemDetail).txt項目名.Text
                                        FillItem(f, "新", url, "コメント", 3)
                                    End Sub)
                main.tool項目編集.PerformClick()
            End Using
            Assert.Equal("編集旧", shown)
        End Using
        Dim row As DataRow = Db("SELECT * FROM T_KOMOKU").Rows(0)
        ' TITLE and BODY come from the new URL's page, which shows the page was fetched again
        ' after the save.
        Assert.Equal({"新", url, "3", "コメント", "新ページ", "本文"}, {"項目名", "URL", "重要度", "コメント", "TITLE", "BODY"}.Select(Function(c) row(c).ToString))
    End Sub

    <Fact>
    Public Sub DeleteBookmark_RemovesTheRowFromTheDatabaseAndTheList_AndClearsTheDetail()
        Dim kept As Integer = AddBookmark("残す", "http://y/")
        Dim itemCD As Integer = AddBookmark("消す", "http://x/")
        Using main As frmMain = OpenMain()
            ' The deleted bookmark is shown before the delete so that the check can see the detail
            ' grid being cleared.
            ShowDetail(main, 0, itemCD)
            Using New DialogAnswers(DialogAnswers.Yes)
                main.mnu項目削除.PerformClick()
            End Using
            Assert.Equal(0, main.dgvDetail.Rows.Count)
            ' Column 3 of the list holds the ItemCD.
            Assert.Equal({kept.ToString}, main.dgvList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(3).Value)))
        End Using
        Assert.Equal(CLng(kept), Db("SELECT ItemCD FROM T_KOMOKU").Rows.Cast(Of DataRow)().Single()(0))
    End Sub

    <Fact>
    Public Sub DetailDoubleClick_EditsALongValueInFrmText_AndAShortOneInTheCell()
        Dim itemCD As Integer = AddBookmark("短い", "http://x/")
        ' 101 characters counts as a long value, so row 10, BODY, opens in frmText.
        Db("UPDATE T_KOMOKU SET BODY = @p0", New String("あ"c, 101))
        Using main As frmMain = OpenMain()
            ShowDetail(main, 0, itemCD)
            ' A double click on the column header opens nothing.
            CallPrivate(main, "dgvDetail_CellDoubleClick", main.dgvDetail, New DataGridViewCellEventArgs(0, -1))
            Dim shown As String = Nothing
            Using New DialogAnswers(Sub(f)
                                        Dim d As frmText = DirectCast(f, frmText)
                                        shown = d.txtText.Text
                                        d.txtText.Text = "書き換え"
                                        d.btnOK.PerformClick()
                                    End Sub)
                CallPrivate(main, "dgvDetail_CellDoubleClick", main.dgvDetail, New DataGridViewCellEventArgs(0, 10))
            End Using
            ' frmText opened with the full stored value, and its edited text was written back to
            ' the cell.
            Assert.Equal(New String("あ"c, 101), shown)
            Assert.Equal("書き換え", main.dgvDetail.Rows(10).Cells(0).Value)

            ' DataGridView edits the current cell, so row 0 is made current before its short value
            ' is double-clicked.
            main.dgvDetail.CurrentCell = main.dgvDetail.Rows(0).Cells(0)
            CallPrivate(main, "dgvDetail_CellDoubleClick", main.dgvDetail, New DataGridViewCellEventArgs(0, 0))
            Assert.True(main.dgvDetail.IsCurrentCellInEditMode)
        End Using
    End Sub

    <Fact>
    Public Sub Rebuild_FetchesAndRefilesEveryBookmark_GoingOnPastAPageThatFails()
        AddCategory(1, "VB", 0, "VB")
        ' The missing page makes GetTagInfo fail. The run must still go on to the next bookmark.
        Dim missing As Integer = AddBookmark("無い", Server.BaseUrl & "missing")
        Dim found As Integer = AddBookmark("VB", Server.Add("vb", "<title>VB</title>"))
        Dim caption As String = Nothing
        Using main As frmMain = OpenMain()
            ' The answers are Yes to the rebuild prompt, then OK to the closing dialog, whose
            ' caption is recorded.
            Using answers As New DialogAnswers(DialogAnswers.Yes, Sub(f)
                                                                      caption = f.Text
                                                                      f.DialogResult = DialogResult.OK
                                                                  End Sub)
                main.toolツール再構築.PerformClick()
                Assert.Empty(answers.Unexpected)
            End Using
        End Using
        Assert.Equal("Update_Komoku", caption)
        Dim rows As DataRowCollection = Db("SELECT TITLE, BUNRUICD FROM T_KOMOKU ORDER BY ItemCD").Rows
        ' The failed bookmark keeps an empty TITLE and BUNRUICD 0. The other is filed under
        ' category 1 because its title matches the tag "VB".
        Assert.Equal({"", "0", "VB", "1"}, {rows(0)(0), rows(0)(1), rows(1)(0), rows(1)(1)}.Select(Function(v) v.ToString))
    End Sub

    <Fact>
    Public Sub Rebuild_ChosenAgainDuringTheRun_StopsAfterTheCurrentBookmark()
        AddBookmark("一", Server.Add("p1", "<title>一</title>"))
        AddBookmark("二", Server.Add("p2", "<title>二</title>"))
        ' Each response is held back 1500 ms, so the first fetch is still running when the rebuild
        ' is chosen again.
        Server.Delay = 1500
        Dim progress As Integer = -1
        Using main As frmMain = OpenMain(), again As New Timer With {.Interval = 100}
            ' This Windows Forms timer can tick during the fetch only because GetTagInfo pumps
            ' messages with DoEvents. Once the first request has arrived, it chooses the rebuild a
            ' second time, and the second Yes confirms the stop.
            AddHandler again.Tick, Sub()
                                       If Server.Requests.Count > 0 Then
                                           again.Stop()
                                           main.mnuツール再構築.PerformClick()
                                       End If
                                   End Sub
            again.Start()
            Using New DialogAnswers(DialogAnswers.Yes, DialogAnswers.Yes, Sub(f)
                                                                              progress = main.statusProgress.Value
                                                                              f.DialogResult = DialogResult.OK
                                                                          End Sub)
                main.mnuツール再構築.PerformClick()
            End Using
        End Using
        ' The progress bar shows 50: one of the two bookmarks was done when the run stopped.
        Assert.Equal(50, progress)
        Assert.Equal({"p1"}, Server.Requests)
        ' The second bookmark was never fetched, so its TITLE stays empty.
        Assert.Equal({"一", ""}, Db("SELECT TITLE FROM T_KOMOKU ORDER BY ItemCD").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString))
    End Sub

    <Fact>
    Public Sub Search_ByEnterOrButton_ListsMatches_CountsThem_AndIgnoresBlankInput()
        ' Row a has "Visual Basic" in BODY, row b has "ジャバ" in コメント, and row c has neither word.
        Db("INSERT INTO T_KOMOKU (項目名, BODY, コメント) VALUES ('a', @p0, ''), ('b', '', @p1), ('c', 'x', 'y')", "Visual Basic", "ジャバ")
        Using main As frmMain = OpenMain()
            ' The words are split on a full-width space. Each of rows a and b holds one word, so
            ' both are listed.
            main.tool検索Text.Text = "Basic　ジャバ"
            CallPrivate(main, "tool検索Text_KeyDown", main.tool検索Text, New KeyEventArgs(Keys.Return))
            Assert.Equal({"a", "b"}, main.dgvList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
            Assert.Equal("2 件", main.statusText.Text)
            main.tool検索Text.Text = "ジャバ"
            main.tool検索Btn.PerformClick()
            Assert.Equal("1 件", main.statusText.Text)
            ' The input holds only full-width and half-width spaces. The search is skipped, so the
            ' previous single result stays.
            main.tool検索Text.Text = "　 "
            main.tool検索Btn.PerformClick()
            Assert.Equal(1, main.dgvList.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_AreWrittenToTheIni_AndTakeEffectAtTheNextStart()
        Dim shown As String = Nothing
        Using main As frmMain = OpenMain()
            Using New DialogAnswers(Sub(f)
                                        Dim d As frmSetting = DirectCast(f, frmSetting)
                                        ' The dialog opens with the defaults "ブックマーク", "/tmp/" and
                                        ' "200", joined for the check.
                                        shown = d.txtROOTNAME.Text & d.txtROOTDIR.Text & d.txt入力欄幅.Text
                                        d.txtROOTNAME.Text = "お気に入り"
                                        d.txt入力欄幅.Text = "300"
                                        d.btnOK.PerformClick()
                                    End Sub)
                main.toolツール設定.PerformClick()
            End Using
        End Using
        Assert.Equal("ブックマーク/tmp/200", shown)
        Using main As frmMain = OpenMain()
            ' The new root name and search box width appear only in a form opened after the save.
            Assert.Equal("お気に入り", main.tvBunrui.Nodes(0).Text)
            Assert.Equal(300, main.tool検索Text.Width)
        End Using
    End Sub

    <Fact>
    Public Sub About_ShowsTheProductNameAndVersion()
        Dim shown As String = Nothing
        Using main As frmMain = OpenMain()
            Using New DialogAnswers(Sub(f)
                                        Dim d As AboutBox = DirectCast(f, AboutBox)
                                        shown = d.lblProductName.Text & " " & d.lblVersion.Text
                                        d.btnOK.PerformClick()
                                    End Sub)
                main.mnuヘルプVersion.PerformClick()
            End Using
        End Using
        ' AboutBox joins "バージョン " and the four-part assembly version.
        Assert.Equal("BookMarkSeiri バージョン 1.0.0.0", shown)
    End Sub

    <Fact>
    Public Sub ExportIE_WritesNestedFoldersAndUrlFilesUnderRootDir()
        ' A unique temp folder keeps the export away from other runs, and the trailing separator
        ' suits a ROOTDIR value.
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "bm" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar
        Put_Setting("IEFILE", "ROOTDIR", dir)
        AddCategory(1, "ニュース", 0, "")
        AddCategory(2, "国内", 1, "")
        AddBookmark("トップ", "http://top/", 0)
        AddBookmark("記事", "http://news/", 2)
        Try
            Using main As frmMain = OpenMain()
                Using New DialogAnswers(DialogAnswers.Yes, DialogAnswers.OK)
                    main.tool出力IE.PerformClick()
                End Using
            End Using
            ' Folders nest by category under a folder named by ROOTNAME. A .url file holds the
            ' [InternetShortcut] line, a CRLF and the URL line, with no final line break.
            Assert.Equal("[InternetShortcut]" & vbCrLf & "URL=http://news/", IO.File.ReadAllText(IO.Path.Combine(dir, "ブックマーク", "ニュース", "国内", "記事.url")))
            ' A bookmark with BUNRUICD 0 goes straight into the root folder, which holds no other
            ' file.
            Assert.Equal({"トップ.url"}, IO.Directory.GetFiles(IO.Path.Combine(dir, "ブックマーク")).Select(Function(p) IO.Path.GetFileName(p)))
        Finally
            ' Finally removes the exported tree even when an assertion fails.
            If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub Help_ShowsTheHelpText()
        Dim shown As String = Nothing
        Using main As frmMain = OpenMain()
            Using New DialogAnswers(Sub(f)
                                        shown = DirectCast(f, frmText).txtText.Text
                                        f.DialogResult = DialogResult.Cancel
                                    End Sub)
                main.mnuヘルプ表示.PerformClick()
            End Using
        End Using
        ' The help text is shown in frmText.
        Assert.Contains("再構築", shown)
    End Sub

    <Fact>
    Public Sub GetBunruiCD_ScoresTagHitsPerField_SkippingEmptyTags_AndFallsBackToTheRoot()
        ' The tag list ",," splits into empty tags only. Those are skipped, because an empty tag
        ' would otherwise match every field.
        AddCategory(1, "空", 0, ",,")
        AddCategory(2, "VB", 0, "vb")
        AddCategory(3, "Basic", 0, "basic")
        Dim itemCD As Integer = AddBookmark("x", "http://x/")
        ' "vb" hits TITLE and BODY, two fields, while "basic" hits TITLE only. That is 2 against
        ' 1, so category 2 wins.
        Db("UPDATE T_KOMOKU SET TITLE = 'vb basic', BODY = 'vb', LINKS = ''")
        Using main As frmMain = OpenMain()
            Assert.Equal(2, CallPrivate(main, "GetBunruiCD", itemCD))
            Db("UPDATE T_KOMOKU SET TITLE = 'java', BODY = ''")
            ' No tag hits any field, so the root, 0, is returned.
            Assert.Equal(0, CallPrivate(main, "GetBunruiCD", itemCD))
        End Using
    End Sub
End Class
