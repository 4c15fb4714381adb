' Keeps bookmarks, which are T_KOMOKU rows with a URL and fetched page text, in a tree of
' categories from M_BUNRUI, where PARENTCD names each category's parent and 0 means the top level.
' Selecting a node lists that category's bookmarks in dgvList, and clicking a list row shows one
' bookmark's fields in dgvDetail, one grid row per RowDetail value. Reads and writes go straight
' to the database as SQL strings run by Select_Query and Execute_Query on C_BKCONN. Adding or
' rebuilding a bookmark fetches its page through GetData and files it under the category whose TAG
' words it matches most. The tree can also be written out as nested folders of .url files.
Option Strict On
Option Explicit On

Public Class frmMain

    ''' <summary>
    ''' Column ordinals of the SELECT list in both Select_Bunrui overloads, in the same order as
    ''' P.BUNRUICD, P.NAME, P.PARENTCD, P.TAG, P.表示順. InitTree reads each row by these numbers, so
    ''' the enum and the SELECT list must change together.
    ''' </summary>
    Private Enum RecBunrui
        BUNRUICD '0
        名称 '1
        PARENTCD '2
        TAG '3
        表示順 '4

    End Enum
    ''' <summary>
    ''' Row indexes of dgvDetail in the order Set_明細 adds them, one row per field of a bookmark and
    ''' the hidden ItemCD last at 12. Edit項目, Delete項目 and the fixed heights in Set_明細 reach rows
    ''' through these values. This holds for the first bookmark shown, and Set_明細 loads a single
    ''' ItemCD.
    ''' </summary>
    Private Enum RowDetail
        項目名 '0
        ﾍﾟｰｼﾞﾀｲﾄﾙ '1
        概要 '2
        ｷｰﾜｰﾄﾞ '3
        URL '4
        ドメイン '5
        重要度 '6
        コメント '7
        AUTHOR '8
        GENERATOR '9
        BODY 'A
        リンク 'B
        ItemCD 'C
    End Enum

    ''' <summary>
    ''' Set as the form's font in frmMain_Load, before the grids and tree are filled.
    ''' </summary>
    Private ReadOnly m_FormFont As Font = New Font("ＭＳ Ｐゴシック", 12.75F)
    Private ReadOnly m_strListCol As String = ""
    ''' <summary>
    ''' Header labels that dgvDetail_CellPainting draws, looked up by row index. The order therefore
    ''' follows RowDetail, with 本文 at the BODY position.
    ''' </summary>
    Private m_strDetailItemName() As String = {"項目名", "ﾍﾟｰｼﾞﾀｲﾄﾙ", "概要", "ｷｰﾜｰﾄﾞ" _
                                                  , "URL", "ドメイン", "重要度", "コメント" _
                                                  , "AUTHOR", "GENERATOR", "本文", "リンク"}

    ''' <summary>
    ''' Raised when the user agrees to stop a running rebuild. 再構築 checks it after each bookmark and
    ''' clears it again when it stops.
    ''' </summary>
    Private m_bln再構築Stop As Boolean
    ''' <summary>
    ''' True only while 再構築 is looping over bookmarks. A second call to 再構築 during that time offers
    ''' to stop instead of starting.
    ''' </summary>
    Private m_bln再構築中 As Boolean
    ''' <summary>
    ''' These three settings are read once, when the form is constructed, so changes made in
    ''' frmSetting reach them only when a new frmMain is created.
    ''' </summary>
    Private m_NodeRootName As String = Get_Setting("TREE", "ROOTNAME")
    ''' <summary>
    ''' Joined to tree paths by plain string concatenation in CreateFileRecursive and
    ''' ExportIEBookMark, not by Path.Combine, so the setting must already end with a directory
    ''' separator.
    ''' </summary>
    Private m_IEFileDir As String = Get_Setting("IEFILE", "ROOTDIR")
    ''' <summary>
    ''' Kept as text and parsed with CInt in frmMain_Load, so a setting that is not a number throws
    ''' there.
    ''' </summary>
    Private m_SearchTextBoxWidth As String = Get_Setting("検索", "入力欄幅")


    ''' <summary>
    ''' The order matters. The tree is built while the form is not yet visible, so
    ''' tvBunrui_AfterSelect skips the selections that InitTree causes. Init一覧 and Init明細 must add
    ''' the grid columns before any Set_一覧 or Set_明細 call writes cells by index.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Font = m_FormFont
        tool検索Text.Width = CInt(m_SearchTextBoxWidth)
        ' Mono lays an empty ToolStripTextBox out at the width of its text; the minimum keeps this width.
        tool検索Text.TextBox.MinimumSize = New Size(CInt(m_SearchTextBoxWidth), 0)

        InitTree()
        Init一覧()
        Init明細()

        If USEAP() = False Then
        End If

    End Sub
#Region "TREEVIEW"
    ''' <summary>
    ''' USEAP compares against m_dt1 * 3, which is 30.
    ''' </summary>
    Private m_dt1 As Integer = 10
    Private C_K As String = "K"

    ''' <summary>
    ''' Data carried in each TreeNode.Tag. ParentCD 0 hangs a category directly under the root node,
    ''' while the root itself holds BunruiCD 0 and ParentCD -1. tvBunrui_DragDrop changes ParentCD
    ''' in place and Edit分類 replaces the whole object, and both also write it back through
    ''' Update_Bunrui.
    ''' </summary>
    Private Class clsNodeItem
        Public Sub New(ByVal intBunruiCD As Integer, ByVal strName As String, ByVal intParentCD As Integer _
                       , ByVal strTag As String, ByVal intHyoji As Integer)

            BunruiCD = intBunruiCD
            Name = strName
            ParentCD = intParentCD
            TAG = strTag
            表示順 = intHyoji
        End Sub
        Public BunruiCD As Integer
        Public Name As String
        Public ParentCD As Integer
        Public TAG As String
        Public 表示順 As Integer
    End Class


    ''' <summary>
    ''' Builds the tree in two passes: first one node per M_BUNRUI row, then each node is attached
    ''' to its parent. Node Name holds the BUNRUICD as text, and every handler reads it back with
    ''' CInt(node.Name).
    ''' </summary>
    Private Sub InitTree()
        '全てのノードを非表示にする
        Me.tvBunrui.Nodes.Clear()

        Dim dt As DataTable = Select_Bunrui()
        Dim intBunruiCD As Integer
        Dim strName As String
        Dim intParentCD As Integer
        Dim strTAG As String
        Dim int表示順 As Integer
        Dim n As TreeNode
        Dim nodes As New List(Of TreeNode)

        ' The root's key is "0", so selecting it lists bookmarks whose BUNRUICD is 0, and adding a
        ' category while it is selected gives that category PARENTCD 0.
        Dim rootNode As TreeNode = Me.tvBunrui.Nodes.Add("0", m_NodeRootName)
        rootNode.Tag = New clsNodeItem(0, "Root", -1, "", 0)

        For i As Integer = 0 To dt.Rows.Count - 1
            intBunruiCD = CInt(dt.Rows(i).Item(RecBunrui.BUNRUICD))
            strName = Convert.ToString(dt.Rows(i).Item(RecBunrui.名称))
            intParentCD = CInt(dt.Rows(i).Item(RecBunrui.PARENTCD))
            strTAG = Convert.ToString(dt.Rows(i).Item(RecBunrui.TAG))
            int表示順 = CInt(dt.Rows(i).Item(RecBunrui.表示順))


            n = New TreeNode(strName)
            ' The key that the parent lookup below compares against PARENTCD.ToString.
            n.Name = intBunruiCD.ToString
            n.Tag = New clsNodeItem(intBunruiCD, strName, intParentCD, strTAG, int表示順)
            nodes.Add(n)

        Next
        ' Each node is hung under its parent once all nodes exist, so a parent with a higher
        ' BUNRUICD than its child, as after a drag and drop, is found too.
        For Each n In nodes
            intParentCD = DirectCast(n.Tag, clsNodeItem).ParentCD
            If intParentCD = 0 Then
                rootNode.Nodes.Add(n)
            Else
                ' If no loaded category has this BUNRUICD, Find returns Nothing and this line
                ' throws, so every PARENTCD other than 0 must name an existing M_BUNRUI row.
                nodes.Find(Function(p) p.Name = intParentCD.ToString).Nodes.Add(n)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns all categories. The self-join adds no columns, and as long as BUNRUICD is unique it
    ''' yields exactly one row per category.
    ''' </summary>
    Private Function Select_Bunrui() As DataTable
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("SELECT P.BUNRUICD,P.NAME,P.PARENTCD,P.TAG,P.表示順 FROM M_BUNRUI AS P ")
            .Append(" LEFT JOIN M_BUNRUI AS C ")
            .Append(" ON (P.PARENTCD = C.BUNRUICD)")
            ' Sorted by BUNRUICD first, the order of sibling categories in the tree.
            .Append(" ORDER BY P.BUNRUICD,P.PARENTCD,P.表示順")

        End With
        Dim dt As DataTable = Select_Query(strSQL.ToString, C_BKCONN)
        Return dt
    End Function
    ''' <summary>
    ''' One category by code. Edit分類 uses it to read the current stored values rather than trusting
    ''' the node's Tag.
    ''' </summary>
    Private Function Select_Bunrui(ByVal intBunruiCD As Integer) As DataTable
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("SELECT P.BUNRUICD,P.NAME,P.PARENTCD,P.TAG,P.表示順 FROM M_BUNRUI AS P ")
            .Append(" LEFT JOIN M_BUNRUI AS C ")
            .Append(" ON (P.PARENTCD = C.BUNRUICD)")
            .AppendFormat(" WHERE P.BUNRUICD = {0}", intBunruiCD)
            .Append(" ORDER BY P.BUNRUICD,P.PARENTCD,P.表示順")

        End With
        Dim dt As DataTable = Select_Query(strSQL.ToString, C_BKCONN)
        Return dt
    End Function


    ''' <summary>
    ''' Lists the selected category's bookmarks; the root node gives code 0. The Visible check keeps
    ''' the selections that happen while the tree loads from touching dgvList.
    ''' </summary>
    Private Sub tvBunrui_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvBunrui.AfterSelect
        If Me.Visible Then

            Dim intBunruiCD As Integer = CInt(e.Node.Name)
            Set_一覧(intBunruiCD)
        End If
    End Sub
    Private Sub tvBunrui_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvBunrui.ItemDrag
        Dim tv As TreeView = DirectCast(sender, TreeView)
        ' The dragged node is selected and focused first, so the highlight follows the drag even
        ' when it started on an unselected node.
        tv.SelectedNode = DirectCast(e.Item, TreeNode)
        tv.Focus()
        ' A Move result means DragDrop has already moved a clone under the target. Mono's DoDragDrop
        ' returns at once with None, so DragDrop removes the original itself; removing it again here
        ' does nothing.
        Dim effect As DragDropEffects = tv.DoDragDrop(e.Item, DragDropEffects.All)
        ' With Move from a desktop drop the original is still in the tree; in other cases it was
        ' already removed by tvBunrui_DragDrop.
        If (effect And DragDropEffects.Move) = DragDropEffects.Move Then
            'ドラッグ・アンド・ドロップ時にノードを移動した時は、ドラッグ・元のノードを削除する
            tv.Nodes.Remove(DirectCast(e.Item, TreeNode))
        End If

    End Sub
    ''' <summary>
    ''' Two payloads are accepted: a TreeNode when a category is dragged inside the tree, and a
    ''' boxed Integer ItemCD dragged from dgvList. The drop is allowed only as Move, and only over a
    ''' node.
    ''' </summary>
    Private Sub tvBunrui_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvBunrui.DragOver
        'ドロップされたデータがTreeNode型か調べる
        If e.Data.GetDataPresent(GetType(TreeNode)) = True Or e.Data.GetDataPresent(GetType(Integer)) Then

            '移動が許可されている時は、カーソルを「移動」にする
            If ((e.AllowedEffect And DragDropEffects.Move) = DragDropEffects.Move) Then
                e.Effect = DragDropEffects.Move
                'それ以外の時は、何もできないカーソルにする　　　
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            'TreeNode型でない時は、受け入れない　
            e.Effect = DragDropEffects.None
        End If

        If e.Effect <> DragDropEffects.None Then

            'TreeView
            Dim tv As TreeView = DirectCast(sender, TreeView)
            'TreeNode
            Dim targetNode As TreeNode = tv.GetNodeAt(tv.PointToClient( _
                New System.Drawing.Point(e.X, e.Y)))
            Dim sourceNode As TreeNode = DirectCast(e.Data.GetData( _
                GetType(TreeNode)), TreeNode)

            If targetNode Is Nothing = False Then
                ' Selecting the hovered node raises AfterSelect, which refills dgvList with that
                ' category's bookmarks as the cursor passes over each node.
                If targetNode.IsSelected = False Then
                    tv.SelectedNode = targetNode
                End If
            Else
                'ノード上にない時は置けない
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' A category drop moves the node and stores its new PARENTCD. An ItemCD drop moves that
    ''' bookmark into the target category.
    ''' </summary>
    Private Sub tvBunrui_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvBunrui.DragDrop
        If e.Data.GetDataPresent(GetType(TreeNode)) Then
            Dim treeview As TreeView = DirectCast(sender, TreeView)

            'ドロップされたデータ（TreeNode）
            Dim sourceNode As TreeNode = DirectCast(e.Data.GetData(GetType(TreeNode)), TreeNode)
            'ドロップ先のTreeNode
            Dim targetNode As TreeNode = treeview.GetNodeAt(treeview.PointToClient _
                                                            (New System.Drawing.Point(e.X, e.Y)))

            'D&Dされた時の処理
            If (targetNode Is Nothing) = False AndAlso _
                (targetNode Is sourceNode) = False AndAlso _
                IsChildNode(sourceNode, targetNode) = False Then
                'ドラッグされているノードのCloneを作成
                Dim copySourceNode As TreeNode = DirectCast(sourceNode.Clone(), TreeNode)

                Dim copyitem As clsNodeItem
                copyitem = DirectCast(copySourceNode.Tag, clsNodeItem)
                Dim TargetItem As clsNodeItem
                TargetItem = DirectCast(targetNode.Tag, clsNodeItem)

                'ドロップ先のノードの子ノードに追加
                targetNode.Nodes.Add(copySourceNode)
                sourceNode.Remove()
                ' Only the moved category's parent changes. Its descendants still point at its
                ' unchanged BunruiCD, so their rows need no update.
                copyitem.ParentCD = TargetItem.BunruiCD

                'D&Dされるノードに紐付くクラスを更新
                copySourceNode.Tag = copyitem

                'DB更新
                Update_Bunrui(copyitem)

                targetNode.Expand()
                '追加されたノードが見えるようにする
                treeview.SelectedNode = copySourceNode
            Else
                'Noneだとコピーカーソルにならない
                e.Effect = DragDropEffects.None
            End If
        ElseIf e.Data.GetDataPresent(GetType(Integer)) Then
            '一覧から明細にドラッグされていたら
            Dim treeview As TreeView = DirectCast(sender, TreeView)

            'ドロップされたデータ（ItemCD）
            Dim _ItemCD As Integer = CInt(e.Data.GetData(GetType(Integer)))
            'ドロップ先のTreeNode
            Dim targetNode As TreeNode = treeview.GetNodeAt(treeview.PointToClient _
                                                            (New System.Drawing.Point(e.X, e.Y)))

            If Not targetNode Is Nothing Then
                '選択されたノードを強調表示する
                treeview.SelectedNode = targetNode
                treeview.Focus()

                ' Stores the target's code as the bookmark's BUNRUICD; dropping on the root stores
                ' 0.
                Update_Komoku(_ItemCD, DirectCast(targetNode.Tag, clsNodeItem).BunruiCD)
            Else
                'Noneだとコピーカーソルにならない
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
    ''' <summary>
    ''' Walks upward from childNode one parent at a time. For A &gt; B &gt; C, IsChildNode(A, C)
    ''' finds that C's parent is B, then recurses on B, whose parent is A, and returns True. It
    ''' returns False once the walk passes the top node.
    ''' </summary>
    Private Shared Function IsChildNode(ByVal parentNode As TreeNode, ByVal childNode As TreeNode) As Boolean
        If childNode.Parent Is parentNode Then
            Return True
        ElseIf childNode.Parent Is Nothing = False Then
            Return IsChildNode(parentNode, childNode.Parent)
        End If
        Return False
    End Function


    ''' <summary>
    ''' Asks first, writes every category as a folder of .url files, then opens the exported root
    ''' folder. Any exception, from disk or database, ends the export with the full exception text,
    ''' and Finally always restores the cursor.
    ''' </summary>
    Private Sub ExportIEBookMark()
        Try
            If MessageBox.Show("IEブックマークファイルの作成を開始しますか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Cursor = Cursors.WaitCursor
                statusText.Text = "ファイル作成中..."
                CallRecursive(tvBunrui)
                statusText.Text = ""
                MessageBox.Show("ブックマークファイルの作成が完了しました。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                ' Files were written under the IEFILE ROOTDIR setting plus the root name.
                System.Diagnostics.Process.Start(m_IEFileDir & m_NodeRootName)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, Me.Text)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Starts the recursion from each top-level node. InitTree adds only the root node there.
    ''' </summary>
    Private Sub CallRecursive(ByVal aTreeView As TreeView)
        ' repeat this for every 'root' tree node...
        Dim n As TreeNode
        For Each n In aTreeView.Nodes
            CreateFileRecursive(n)
        Next

    End Sub

    ''' <summary>
    ''' Pre-order walk: the node's folder is created and its bookmarks are written before its
    ''' children are visited, so each child folder lands inside its parent's folder.
    ''' </summary>
    Private Sub CreateFileRecursive(ByVal n As TreeNode)
        Dim item As clsNodeItem
        item = DirectCast(n.Tag, clsNodeItem)

        ' FullPath joins node texts with the tree's path separator, so categories become nested
        ' folders. Example: ROOTDIR /tmp/ and a root named Root with child News give /tmp/Root/News.
        Dim dirpath As String = m_IEFileDir & n.FullPath.Replace(tvBunrui.PathSeparator, IO.Path.DirectorySeparatorChar)
        ' CreateDirectory does nothing when the folder already exists, so an export can be run
        ' again over an earlier one.
        IO.Directory.CreateDirectory(dirpath)

        Dim dt As DataTable = Select_KomokuByBunrui(CInt(n.Name))
        For i As Integer = 0 To dt.Rows.Count - 1
            ' The bookmark name becomes the file name as it is. A name with characters not allowed
            ' in file names makes the write throw, and ExportIEBookMark then reports the error and
            ' stops.
            Dim filename As String = Convert.ToString(dt.Rows(i)("項目名")) & ".url"
            Dim filedata As String = Convert.ToString(dt.Rows(i)("URL"))
            ' WriteAllText replaces an existing file, so two bookmarks with the same 項目名 in one
            ' category leave only the one with the higher ItemCD.
            IO.File.WriteAllText(IO.Path.Combine(dirpath, filename), BookMarkData(filedata))
        Next

        Dim child As TreeNode
        For Each child In n.Nodes
            CreateFileRecursive(child)
        Next
    End Sub
    ''' <summary>
    ''' Searches the given level first, then descends into each node through SearchChildNodes. It
    ''' compares the BunruiCD in each Tag rather than the node key and returns Nothing when no node
    ''' matches.
    ''' </summary>
    Private Function FindAndReturnNode(ByRef tnc As TreeNodeCollection, ByVal intID As Integer) As TreeNode
        Dim n As TreeNode
        For Each n In tnc
            Dim item As clsNodeItem
            item = DirectCast(n.Tag, clsNodeItem)
            If item.BunruiCD = intID Then
                Return n
            End If
        Next

        Dim cn As TreeNode
        For Each cn In tnc
            Dim ntmp As TreeNode
            ntmp = SearchChildNodes(cn, intID)
            If Not ntmp Is Nothing Then
                Return ntmp
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Depth-first, pre-order: a node is tested before its children, and the first match found is
    ''' returned at once.
    ''' </summary>
    Private Function SearchChildNodes(ByRef tn As TreeNode, ByVal intID As Integer) As TreeNode
        Dim n As TreeNode
        For Each n In tn.Nodes
            Dim item As clsNodeItem
            item = DirectCast(n.Tag, clsNodeItem)
            If item.BunruiCD = intID Then
                Return n
            End If
            If n.Nodes.Count > 0 Then
                Dim ret As TreeNode
                ret = SearchChildNodes(n, intID)
                If Not ret Is Nothing Then
                    Return ret
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Rewrites every column of one category from clsBunrui and stamps 登録日 as a 14-digit
    ''' yyyyMMddHHmmss number. Text columns go through EscapeSql so quotes inside names survive.
    ''' </summary>
    Private Sub Update_Bunrui(ByVal clsBunrui As clsNodeItem)
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("UPDATE M_BUNRUI SET ")
            .AppendFormat(" NAME = '{0}',", EscapeSql(clsBunrui.Name))
            .AppendFormat(" PARENTCD = {0},", clsBunrui.ParentCD)
            .AppendFormat(" TAG = '{0}',", EscapeSql(clsBunrui.TAG))
            .AppendFormat(" 表示順 = {0},", clsBunrui.表示順)
            .AppendFormat(" 登録日 = {0}", Now.ToString("yyyyMMddHHmmss"))
            .AppendFormat(" WHERE BUNRUICD ={0}", clsBunrui.BunruiCD)
        End With
        Execute_Query(strSQL.ToString, C_BKCONN)
    End Sub
    ''' <summary>
    ''' The caller supplies BUNRUICD; Add分類 passes Get_MaxBunruiCD() + 1.
    ''' </summary>
    Private Sub Insert_Bunrui(ByVal clsBunrui As clsNodeItem)
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("INSERT INTO M_BUNRUI (")
            .Append(" BUNRUICD,NAME,PARENTCD,TAG,表示順,登録日")
            .Append(" ) VALUES ( ")
            .AppendFormat(" {0}", clsBunrui.BunruiCD)
            .AppendFormat(" ,'{0}'", EscapeSql(clsBunrui.Name))
            .AppendFormat(" ,'{0}'", clsBunrui.ParentCD)
            .AppendFormat(" ,'{0}'", EscapeSql(clsBunrui.TAG))
            .AppendFormat(" ,'{0}'", clsBunrui.表示順)
            .AppendFormat(" ,'{0}'", Now.ToString("yyyyMMddHHmmss"))
            .Append(" )")
        End With

        Execute_Query(strSQL.ToString, C_BKCONN)
    End Sub
    ''' <summary>
    ''' Next-code helper: with codes 1 to 7 stored it returns 7 and Add分類 uses 8; with an empty
    ''' table the first category gets 1.
    ''' </summary>
    Private Function Get_MaxBunruiCD() As Integer
        Dim dt As DataTable
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("SELECT MAX(BUNRUICD) FROM M_BUNRUI ")
        End With
        dt = Select_Query(strSQL.ToString, C_BKCONN)
        ' MAX over an empty table gives one row holding NULL.
        If dt.Rows.Count = 1 AndAlso Not IsDBNull(dt.Rows(0).Item(0)) Then
            Return CInt(dt.Rows(0).Item(0))
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Adds a child of the selected node. The new code is read just before the insert, and the node
    ''' key is set to that code so the later CInt(Name) reads work. Cancelling the dialog changes
    ''' nothing.
    ''' </summary>
    Private Sub Add分類()
        If Not tvBunrui.SelectedNode Is Nothing Then
            Dim f As New frmBunruiDetail
            Dim int親分類 As Integer = CInt(tvBunrui.SelectedNode.Name)

            With f
                .g_項目名 = ""
                .g_TAG = ""
                .g_表示順 = 0

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim _intBunruiCD As Integer = Get_MaxBunruiCD() + 1
                    Dim clsItem As New clsNodeItem(_intBunruiCD, .g_項目名, int親分類, .g_TAG, .g_表示順)
                    Insert_Bunrui(clsItem)
                    Dim n As TreeNode = tvBunrui.SelectedNode.Nodes.Add(_intBunruiCD.ToString, .g_項目名)
                    n.Tag = clsItem
                    n.Expand()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Loads the category from the database, lets the user change name, TAG and 表示順, keeps the
    ''' stored PARENTCD, then updates the row and the node. With no matching row, as for the root's
    ''' code 0, nothing happens.
    ''' </summary>
    Private Sub Edit分類()
        If Not tvBunrui.SelectedNode Is Nothing Then
            Dim f As New frmBunruiDetail
            Dim intBunruiCD As Integer = CInt(tvBunrui.SelectedNode.Name)
            Dim dtBk As DataTable = Select_Bunrui(intBunruiCD)
            If dtBk.Rows.Count > 0 Then
                With f
                    .g_項目名 = Convert.ToString(dtBk.Rows(0)("NAME"))
                    .g_TAG = Convert.ToString(dtBk.Rows(0)("TAG"))
                    .g_表示順 = CInt(dtBk.Rows(0)("表示順"))
                    Dim parentCD As Integer = CInt(dtBk.Rows(0)("PARENTCD"))

                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim clsItem As New clsNodeItem(intBunruiCD, .g_項目名, parentCD, .g_TAG, .g_表示順)
                        Update_Bunrui(clsItem)
                        tvBunrui.SelectedNode.Text = .g_項目名
                        tvBunrui.SelectedNode.Tag = clsItem
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' After confirmation the database rows go first, then the node itself. Selecting the root
    ''' deletes every category and bookmark reachable from it and removes the root node as well.
    ''' </summary>
    Private Sub Delete分類()
        If Not tvBunrui.SelectedNode Is Nothing Then
            If MessageBox.Show("削除分類以下の子分類と項目が全て削除されます。よろしいですか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                DeleteDataRecursive(tvBunrui.SelectedNode)
                tvBunrui.SelectedNode.Remove()
                MessageBox.Show("削除しました。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Pre-order over the in-memory subtree. For each node it deletes its bookmarks, then its
    ''' category row, then recurses into the children.
    ''' </summary>
    Private Sub DeleteDataRecursive(ByVal n As TreeNode)

        Delete_KomokuByBunruiCD(CInt(n.Name))
        Delete_Bunrui(CInt(n.Name))

        Dim child As TreeNode
        For Each child In n.Nodes
            DeleteDataRecursive(child)
        Next
    End Sub

#End Region


#Region "一覧"
    ''' <summary>
    ''' Columns are added in ColList order and named col0, col1 and so on, so ColList values double
    ''' as column indexes. ItemCD stays hidden, and Set_明細, the list drag and Delete項目 read it from
    ''' there.
    ''' </summary>
    Private Sub Init一覧()
        With dgvList
            .Columns.Add("col" & .Columns.Count.ToString(), "項目名"): .Columns(ColList.項目名).Width = 100
            .Columns.Add("col" & .Columns.Count.ToString(), "ページタイトル"): .Columns(ColList.TITLE).Width = 150
            .Columns.Add("col" & .Columns.Count.ToString(), "URL"): .Columns(ColList.URL).Width = 500
            .Columns.Add("col" & .Columns.Count.ToString(), "ItemCD"): .Columns(ColList.ItemCD).Visible = False

            For irep As Integer = 0 To .Columns.Count - 1
                .Columns(irep).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            Next
        End With
    End Sub
    Private Enum ColList
        項目名
        TITLE
        URL
        ItemCD
    End Enum

    ''' <summary>
    ''' Clears the list, then appends one grid row per bookmark. Grid row i therefore matches table
    ''' row i.
    ''' </summary>
    Private Sub Set_一覧(ByVal intBunruiCD As Integer)
        With dgvList

            Dim dtBk As DataTable = Select_KomokuByBunrui(intBunruiCD)

            '行クリア
            .Rows.Clear()
            For i As Integer = 0 To dtBk.Rows.Count - 1

                .Rows.Add()
                .Rows(i).Cells(ColList.項目名).Value = Convert.ToString(dtBk.Rows(i)("項目名"))
                .Rows(i).Cells(ColList.TITLE).Value = Convert.ToString(dtBk.Rows(i)("TITLE"))
                .Rows(i).Cells(ColList.URL).Value = Convert.ToString(dtBk.Rows(i)("URL"))
                .Rows(i).Cells(ColList.ItemCD).Value = Convert.ToString(dtBk.Rows(i)("ItemCD"))

            Next
        End With
    End Sub

    Private Sub dgvList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellClick
        ' Mono raises CellClick before it selects the clicked row, so the row is selected here first.
        If e.RowIndex > -1 Then dgvList.Rows(e.RowIndex).Selected = True
        Set_明細()
    End Sub
    ''' <summary>
    ''' Starts a drag on any mouse move with the left button down over a data row. The payload is
    ''' the row's ItemCD as a boxed Integer, which tvBunrui_DragOver and tvBunrui_DragDrop recognise
    ''' by GetType(Integer).
    ''' </summary>
    Private Sub dgvList_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvList.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim _row As Integer
            With dgvList
                _row = .HitTest(e.X, e.Y).RowIndex
                If _row > -1 Then
                    Dim _itemCD As Integer = CInt(.Rows(_row).Cells(ColList.ItemCD).Value)

                    .DoDragDrop(_itemCD, DragDropEffects.Move)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the URL of the first selected list row with the system's default handler, but only
    ''' when that row's URL cell is also selected. When no row is selected, SelectedRows(0) throws
    ''' and the message box shows the exception.
    ''' </summary>
    Private Sub ShowIE()
        Try
            Me.Cursor = Cursors.WaitCursor

            If dgvList.Rows(dgvList.SelectedRows(0).Index).Cells(ColList.URL).Selected Then
                Dim url As String = Convert.ToString(dgvList.Rows(dgvList.SelectedRows(0).Index).Cells(ColList.URL).Value)

                System.Diagnostics.Process.Start(url)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "明細"

    Private Sub Init明細()

        With dgvDetail
            .Columns.Add("col" & .Columns.Count.ToString(), "値")
            ' Rows stay in RowDetail order, which CellPainting, Edit項目 and Delete項目 read by index.
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable


            For irep As Integer = 0 To .Columns.Count - 1
                .Columns(irep).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns(irep).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
            Next

            ' Room for the labels CellPainting draws. Set_明細 and dgvDetail_Resize subtract this
            ' width when they size the single column.
            .RowHeadersWidth = 110
        End With
    End Sub
    ''' <summary>
    ''' Fills dgvDetail with one row per field of the selected bookmark, in RowDetail order. Empty
    ''' optional fields are still added but hidden, so the row indexes never shift.
    ''' </summary>
    Private Sub Set_明細()
        ' Uses the first selected row; with FullRowSelect, a cell click selects its whole row.
        ' Column 3 holds the hidden ItemCD. A header click with no row selected shows nothing.
        If dgvList.SelectedRows.Count = 0 Then Exit Sub
        Dim itemCD As Integer = CInt(dgvList.Rows(dgvList.SelectedRows(0).Index).Cells(ColList.ItemCD).Value)

        Dim dt As DataTable = Select_KomokuByItemCD(itemCD)
        Dim str As String
        Dim int重要度 As Integer
        With dgvDetail
            .Rows.Clear()
            ' A bookmark deleted while its row is still listed, as after 分類 > 削除, adds no rows.
            If dt.Rows.Count = 0 Then Exit Sub
            ' The value column fills the rest of the grid; for example, a 600-pixel grid gives 600
            ' - 110 - 20 = 470.
            .Columns(0).Width = .Width - .RowHeadersWidth - 20
            For i As Integer = 0 To dt.Rows.Count - 1
                .Rows.Add()
                .Rows(.Rows.Count - 1).Cells(0).Value = Convert.ToString(dt.Rows(i)("項目名"))

                .Rows.Add()
                .Rows(.Rows.Count - 1).Cells(0).Value = Convert.ToString(dt.Rows(i)("TITLE"))

                .Rows.Add()
                str = Convert.ToString(dt.Rows(i)("DESCRIPTION"))
                .Rows(.Rows.Count - 1).Cells(0).Value = str
                If str = "" Then
                    .Rows(.Rows.Count - 1).Visible = False
                End If

                .Rows.Add()
                str = Convert.ToString(dt.Rows(i)("KEYWORD"))
                .Rows(.Rows.Count - 1).Cells(0).Value = str
                If str = "" Then
                    .Rows(.Rows.Count - 1).Visible = False
                End If

                .Rows.Add()
                .Rows(.Rows.Count - 1).Cells(0).Value = Convert.ToString(dt.Rows(i)("URL"))

                .Rows.Add()
                .Rows(.Rows.Count - 1).Cells(0).Value = Convert.ToString(dt.Rows(i)("ドメイン"))

                .Rows.Add()
                ' Stored 重要度 3, 2 and 1 show as 高, 中 and 低, and any other number shows empty. An
                ' empty stored value leaves the cell unset. Edit項目 maps these labels back to
                ' numbers.
                str = Convert.ToString(dt.Rows(i)("重要度"))
                If str <> "" Then
                    int重要度 = CInt(dt.Rows(i)("重要度"))
                    Select Case int重要度
                        Case 3
                            .Rows(.Rows.Count - 1).Cells(0).Value = "高"
                        Case 2
                            .Rows(.Rows.Count - 1).Cells(0).Value = "中"
                        Case 1
                            .Rows(.Rows.Count - 1).Cells(0).Value = "低"
                        Case Else
                            .Rows(.Rows.Count - 1).Cells(0).Value = ""
                    End Select
                End If

                .Rows.Add()
                .Rows(.Rows.Count - 1).Cells(0).Value = Convert.ToString(dt.Rows(i)("コメント"))

                .Rows.Add()
                str = Convert.ToString(dt.Rows(i)("AUTHOR"))
                .Rows(.Rows.Count - 1).Cells(0).Value = str
                If str = "" Then
                    .Rows(.Rows.Count - 1).Visible = False
                End If

                .Rows.Add()
                str = Convert.ToString(dt.Rows(i)("GENERATOR"))
                .Rows(.Rows.Count - 1).Cells(0).Value = str
                If str = "" Then
                    .Rows(.Rows.Count - 1).Visible = False
                End If

                .Rows.Add()
                ' Update_Komoku stores BODY and LINKS with each ' replaced by ~, and this turns
                ' them back. A ~ that was in the page text therefore also shows as '.
                .Rows(.Rows.Count - 1).Cells(0).Value = Convert.ToString(dt.Rows(i)("BODY")).Replace("~", "'")

                .Rows.Add()
                .Rows(.Rows.Count - 1).Cells(0).Value = Convert.ToString(dt.Rows(i)("LINKS")).Replace("~", "'")

                .Rows.Add()
                .Rows(.Rows.Count - 1).Cells(0).Value = Convert.ToString(dt.Rows(i)("ItemCD"))
                .Rows(.Rows.Count - 1).Visible = False

            Next
            ' Rows are first sized to their text, then BODY and リンク are fixed at 100 pixels,
            ' whatever their length.
            .AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCells)
            .Rows(RowDetail.BODY).Height = 100
            .Rows(RowDetail.リンク).Height = 100


        End With

    End Sub
    ''' <summary>
    ''' A value longer than 100 characters opens in frmText, and OK writes the edited text back into
    ''' the cell. Shorter values are edited in place in the grid.
    ''' </summary>
    Private Sub dgvDetail_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetail.CellDoubleClick


        If e.ColumnIndex > -1 AndAlso e.RowIndex > -1 Then
            Dim value As String = CStr(dgvDetail.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            If value IsNot Nothing AndAlso value.Length > 100 Then
                Dim f As New frmText
                f.g_Text = value
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    dgvDetail.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = f.g_Text
                End If
            Else
                dgvDetail.BeginEdit(True)
            End If
        End If

    End Sub
    Private Sub dgvDetail_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvDetail.Resize
        With dgvDetail
            ' Resize can fire before Init明細 has added the column, so the width is only set once a
            ' column exists.
            If .Columns.Count > 0 Then
                .Columns(0).Width = .Width - .RowHeadersWidth - 20
            End If
        End With
    End Sub

    ''' <summary>
    ''' Only row header cells are custom-painted (column index -1). The header background is painted
    ''' as usual, then the label from m_strDetailItemName is drawn right-aligned, and Handled stops
    ''' the default drawing from painting over it.
    ''' </summary>
    Private Sub dgvDetail_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvDetail.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            'セルに表示されている文字列を描画する
            Dim textBounds As Rectangle = e.CellBounds
            'テキストの表示される範囲を縮小する
            textBounds.Inflate(-2, -2)

            '文字列を描画する
            TextRenderer.DrawText(e.Graphics, m_strDetailItemName(e.RowIndex), _
                e.CellStyle.Font, textBounds, e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Inserts name, URL and comment, reloads the new row, fetches its page through GetData, writes
    ''' the page data, then files it under the best-matching category. When USEAP returns False, no
    ''' dialog is shown.
    ''' </summary>
    Private Sub Add項目()
        If Not USEAP() Then
            Exit Sub
        End If

        Dim f As New frmItemDetail

        With f
            .g_WindowTitle = "追加"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Insert_Komoku(.g_項目名, .g_URL, .g_コメント)
                ' The row with the highest ItemCD is taken as the one just inserted.
                Dim dt As DataTable = Select_KomokuMaxItemCD()
                Dim intItemCD As Integer
                Dim strUrl As String
                Dim strコメント As String
                For i As Integer = 0 To dt.Rows.Count - 1
                    intItemCD = CInt(dt.Rows(i)("ItemCD"))
                    strUrl = Convert.ToString(dt.Rows(i)("URL"))
                    strコメント = Convert.ToString(dt.Rows(i)("コメント"))
                    Dim getdata As New GetData(strUrl)
                    getdata.GetTagInfo()

                    Update_Komoku(intItemCD, strUrl, strコメント, getdata)
                    Dim _ParentCD As Integer
                    ' GetBunruiCD gives 0 when no category's TAG words match, so an unmatched
                    ' bookmark is stored under the root.
                    _ParentCD = GetBunruiCD(intItemCD)
                    Update_Komoku(intItemCD, _ParentCD)

                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills frmItemDetail from the detail grid's rows, saves the edited fields, then fetches the
    ''' page again and rewrites its data. The bookmark's category is kept, and an empty grid does
    ''' nothing.
    ''' </summary>
    Private Sub Edit項目()

        If (dgvDetail.Rows.Count > 0) Then
            Dim f As New frmItemDetail

            With f
                .g_WindowTitle = "編集"
                .g_項目名 = Convert.ToString(dgvDetail.Rows(RowDetail.項目名).Cells(0).Value)
                ' Turns the shown label back into the stored number: 高 to 3, 中 to 2, 低 to 1, and
                ' empty to 0.
                Dim str重要度 As String = Convert.ToString(dgvDetail.Rows(RowDetail.重要度).Cells(0).Value)
                If str重要度 = "" Then
                    .g_重要度 = 0
                Else
                    Select Case str重要度
                        Case "高"
                            .g_重要度 = 3
                        Case "中"
                            .g_重要度 = 2
                        Case "低"
                            .g_重要度 = 1
                        Case ""
                            .g_重要度 = 0
                    End Select
                End If
                .g_URL = Convert.ToString(dgvDetail.Rows(RowDetail.URL).Cells(0).Value)
                .g_コメント = Convert.ToString(dgvDetail.Rows(RowDetail.コメント).Cells(0).Value)

                ' The ItemCD is taken from the hidden row before the dialog opens, so the update
                ' targets the bookmark that was shown.
                Dim itemCD As Integer = CInt(dgvDetail.Rows(RowDetail.ItemCD).Cells(0).Value)
                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    Update_Komoku(itemCD, .g_項目名, .g_重要度.ToString, .g_URL, .g_コメント)

                    Dim dt As DataTable = Select_KomokuByItemCD(itemCD)
                    Dim intItemCD As Integer
                    Dim strUrl As String
                    For i As Integer = 0 To dt.Rows.Count - 1
                        intItemCD = CInt(dt.Rows(i)("ItemCD"))
                        strUrl = Convert.ToString(dt.Rows(i)("URL"))
                        Dim getdata As New GetData(strUrl)
                        getdata.GetTagInfo()

                        Update_Komoku(intItemCD, strUrl, .g_コメント, getdata)

                    Next
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Deletes the bookmark shown in dgvDetail, removes its row from dgvList and empties the detail
    ''' grid.
    ''' </summary>
    Private Sub Delete項目()
        If (dgvDetail.Rows.Count > 0) Then
            Dim itemCD As Integer = CInt(dgvDetail.Rows(RowDetail.ItemCD).Cells(0).Value)
            If MessageBox.Show("選択項目を削除してよろしいですか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Delete_KomokuByItemCD(itemCD)
                For Each r As DataGridViewRow In dgvList.Rows
                    ' Exit For stops the loop right after the removal, so the For Each does not go
                    ' on over the collection it just changed.
                    If CStr(r.Cells(ColList.ItemCD).Value) = itemCD.ToString Then dgvList.Rows.Remove(r) : Exit For
                Next

                dgvDetail.Rows.Clear()
            End If
        End If
    End Sub

    Private Sub dgvDetail_RowHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDetail.RowHeaderMouseDoubleClick
        Edit項目()
    End Sub

    ''' <summary>
    ''' Per-category result of GetBunruiCD, which fills only BunruiCD and Goukei.
    ''' </summary>
    Private Structure MatchItem
        Dim BunruiCD As Integer
        Dim TitleCount As Integer
        Dim DescriptionCount As Integer
        Dim KeyWordCount As Integer
        Dim BodyCount As Integer
        Dim CommentCount As Integer
        Dim LinksCount As Integer
        Dim Goukei As Integer
    End Structure

    ''' <summary>
    ''' Splits each category's TAG on commas and, for each non-empty word, adds 1 for every field
    ''' among TITLE, DESCRIPTION, KEYWORD, BODY, コメント and LINKS that contains it, case-sensitively.
    ''' For TAG "vb,net", a title with vb and a body with vb and net score 3. A space after a comma
    ''' stays part of the next word.
    ''' </summary>
    Private Function GetBunruiCD(ByVal intItemCD As Integer) As Integer
        'TAG\TITLE\DESCRIPTION\キーワード\コメント\本文\リンク とのマッチ数がもっとも多い分類に登録する。
        Dim alsMatchItemList As New ArrayList

        Dim dtBunrui As DataTable = Select_Bunrui()

        Dim dtKoumoku As DataTable = Select_KomokuByItemCD(intItemCD)   '対象項目
        Dim strPut As String = String.Empty
        For i As Integer = 0 To dtKoumoku.Rows.Count - 1    '０行目は常にだ、２行目など複数行必要になった場合に対応
            For j As Integer = 0 To dtBunrui.Rows.Count - 1 '分類全てループ、分類に対しマッチング処理を行う

                Dim ms As New MatchItem
                Dim sourceTAG As String = dtBunrui.Rows(j).Item("TAG").ToString
                Dim matchTargetTAG() As String = sourceTAG.Split(","c)
                ms.BunruiCD = CInt(dtBunrui.Rows(j).Item("BUNRUICD"))
                For K As Integer = 0 To matchTargetTAG.Length - 1
                    If matchTargetTAG(K) <> "" Then
                        'TITLE
                        strPut = dtKoumoku.Rows(i).Item("TITLE").ToString
                        If strPut.IndexOf(matchTargetTAG(K)) > -1 Then
                            ms.Goukei = ms.Goukei + 1
                        End If

                        'DESCRIPTION
                        strPut = dtKoumoku.Rows(i).Item("DESCRIPTION").ToString
                        If strPut.IndexOf(matchTargetTAG(K)) > -1 Then
                            ms.Goukei = ms.Goukei + 1
                        End If

                        'KEYWORD
                        strPut = dtKoumoku.Rows(i).Item("KEYWORD").ToString
                        If strPut.IndexOf(matchTargetTAG(K)) > -1 Then
                            ms.Goukei = ms.Goukei + 1
                        End If

                        'BODY
                        strPut = dtKoumoku.Rows(i).Item("BODY").ToString
                        If strPut.IndexOf(matchTargetTAG(K)) > -1 Then
                            ms.Goukei = ms.Goukei + 1
                        End If

                        'コメント
                        strPut = dtKoumoku.Rows(i).Item("コメント").ToString
                        If strPut.IndexOf(matchTargetTAG(K)) > -1 Then
                            ms.Goukei = ms.Goukei + 1
                        End If

                        'リンク
                        strPut = dtKoumoku.Rows(i).Item("LINKS").ToString
                        If strPut.IndexOf(matchTargetTAG(K)) > -1 Then
                            ms.Goukei = ms.Goukei + 1
                        End If
                    End If
                Next
                alsMatchItemList.Add(ms)
            Next
        Next

        'もっとも合計の高い分類を取得
        Dim _MaxBunruiCD As Integer = 0
        Dim _Goukei As Integer = 0
        For k As Integer = 0 To alsMatchItemList.Count - 1
            Dim iGoukei As Integer = CType(alsMatchItemList(k), MatchItem).Goukei
            If _Goukei < iGoukei Then
                _Goukei = iGoukei
                _MaxBunruiCD = CType(alsMatchItemList(k), MatchItem).BunruiCD
            End If
        Next

        Return _MaxBunruiCD

    End Function


    ''' <summary>
    ''' Counts one-character matches only: "a,b,c" with "," gives 2, and a key longer than one
    ''' character always gives 0.
    ''' </summary>
    Private Function GetStrCount(ByVal strTarget As String, ByVal strKey As String) As Integer
        Dim count As Integer
        For i As Integer = 0 To strTarget.Length - 1
            If strTarget.Substring(i, 1) = strKey Then
                count = count + 1
            End If
        Next
        Return count
    End Function


#End Region

#Region "再構築"

    ''' <summary>
    ''' Refetches every bookmark's page, rewrites its data and reclassifies it by TAG words. A
    ''' category set earlier by dragging is replaced by the matched one, or by 0 when nothing
    ''' matches.
    ''' </summary>
    Private Sub 再構築()
        If m_bln再構築中 Then
            If MessageBox.Show("再構築を中止しますか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                m_bln再構築Stop = True
                Exit Sub
            End If
        End If
        If MessageBox.Show("再構築しますか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        m_bln再構築中 = True

        Dim dt As DataTable = Select_Komoku()
        Dim itemCD As Integer
        Dim strUrl As String
        Dim str重要度 As String
        Dim strコメント As String
        statusProgress.Value = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            itemCD = CInt(dt.Rows(i)("ItemCD"))
            strUrl = Convert.ToString(dt.Rows(i)("URL"))
            str重要度 = Convert.ToString(dt.Rows(i)("重要度"))
            strコメント = Convert.ToString(dt.Rows(i)("コメント"))

            statusText.Text = "再構築中:" & strUrl
            Dim getdata As New GetData(strUrl)
            ' GetTagInfo runs for each bookmark in turn, so the loop takes as long as all the page
            ' fetches together.
            getdata.GetTagInfo()

            ' Update_Komoku shows its own errors and returns, so one failing bookmark does not end
            ' the loop.
            Update_Komoku(itemCD, strUrl, strコメント, getdata)
            Dim _BunruiCD As Integer
            _BunruiCD = GetBunruiCD(itemCD)
            Update_Komoku(itemCD, _BunruiCD)

            statusProgress.Value = SetProgress(i, dt.Rows.Count - 1)

            ' Stopping takes effect only after the current bookmark is finished, and the flag is
            ' cleared so the next rebuild starts fresh.
            If m_bln再構築Stop Then
                m_bln再構築Stop = False
                MessageBox.Show("再構築を中止しました。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit For
            End If
        Next
        statusProgress.Value = 0
        statusText.Text = ""

        m_bln再構築中 = False

    End Sub

    ''' <summary>
    ''' Builds the text of a .url file: the [InternetShortcut] header, a CRLF, then URL= followed by
    ''' the address.
    ''' </summary>
    Private Function BookMarkData(ByVal strURL As String) As String

        Dim strPut As New System.Text.StringBuilder

        With strPut
            .Append("[InternetShortcut]" & ControlChars.NewLine)
            .AppendFormat("URL={0}", strURL)

        End With
        Return strPut.ToString
    End Function
    ''' <summary>
    ''' Percent of rows done when the zero-based row index is value and the last index is max. For 3
    ''' rows it gives 33, 67 and 100. The division is floating point, and CInt rounds the result.
    ''' </summary>
    Private Function SetProgress(ByVal value As Integer, ByVal max As Integer) As Integer

        Return CInt((value + 1) / (max + 1) * 100)

    End Function


#End Region

#Region "設定"
    Private Sub Show設定()
        Dim f As New frmSetting
        f.ShowDialog()
    End Sub
#End Region

#Region "使用制限"


    ''' <summary>
    ''' Returns False when there are more than 10 bookmarks, or when today's yyyyMMdd taken as an
    ''' integer minus the earliest stored 登録日 taken as an integer exceeds m_dt1 * 3. No usable date
    ''' skips the second test.
    ''' </summary>
    Private Function USEAP() As Boolean
        Dim ret As Boolean = True
        Dim dt As DataTable = Select_Komoku()

        If dt.Rows.Count > 10 Then
            ret = False
        End If

        Dim minDate As String = Select_KomokuMinDate()
        If minDate <> "" Then
            Dim tmpDate As Integer = CInt(Now.ToString("yyyyMMdd")) - CInt(minDate)
            If tmpDate > m_dt1 * 3 Then
                ret = False
            End If
        End If
        Return ret
    End Function

#End Region

#Region "検索"
    ''' <summary>
    ''' A bookmark matches when any one of the space-separated words occurs in any of its six text
    ''' fields, case-sensitively. The matching ItemCDs are collected, loaded again with one IN query
    ''' and shown in dgvList, which is cleared even when nothing matches.
    ''' </summary>
    Private Sub SearchItemInfoByTag(ByVal strTag As String)
        Dim alsItemCD As New ArrayList

        Dim dtKoumoku As DataTable = Select_Komoku()

        Dim strPut As String = String.Empty

        '全角スペースを半角スペースに変換
        strTag = strTag.Replace("　", " ")

        '入力TAG配列
        Dim NyuuryokuTAG() As String = strTag.Split(" "c)
        statusProgress.Value = 0
        For i As Integer = 0 To dtKoumoku.Rows.Count - 1

            '明細当たり各カラムにあるかどうかを確認
            Dim bln一致 As Boolean = False
            For j As Integer = 0 To NyuuryokuTAG.Length - 1
                If NyuuryokuTAG(j) <> "" Then
                    'TITLE
                    strPut = dtKoumoku.Rows(i).Item("TITLE").ToString
                    If strPut.IndexOf(NyuuryokuTAG(j)) > -1 Then
                        bln一致 = True
                    End If

                    'DESCRIPTION
                    strPut = dtKoumoku.Rows(i).Item("DESCRIPTION").ToString
                    If strPut.IndexOf(NyuuryokuTAG(j)) > -1 Then
                        bln一致 = True
                    End If

                    'KEYWORD
                    strPut = dtKoumoku.Rows(i).Item("KEYWORD").ToString
                    If strPut.IndexOf(NyuuryokuTAG(j)) > -1 Then
                        bln一致 = True
                    End If

                    'BODY
                    strPut = dtKoumoku.Rows(i).Item("BODY").ToString
                    If strPut.IndexOf(NyuuryokuTAG(j)) > -1 Then
                        bln一致 = True
                    End If

                    'コメント
                    strPut = dtKoumoku.Rows(i).Item("コメント").ToString
                    If strPut.IndexOf(NyuuryokuTAG(j)) > -1 Then
                        bln一致 = True
                    End If

                    'リンク
                    strPut = dtKoumoku.Rows(i).Item("LINKS").ToString
                    If strPut.IndexOf(NyuuryokuTAG(j)) > -1 Then
                        bln一致 = True
                    End If
                End If
            Next

            If bln一致 Then
                strPut = dtKoumoku.Rows(i).Item("ITEMCD").ToString
                alsItemCD.Add(strPut)
            End If
            statusProgress.Value = SetProgress(i, dtKoumoku.Rows.Count - 1)
            statusText.Text = "項目検索:" & i.ToString & "/" & (dtKoumoku.Rows.Count - 1).ToString
        Next
        statusProgress.Value = 0
        statusText.Text = alsItemCD.Count & " 件"

        Dim strItemCD As New System.Text.StringBuilder
        For j As Integer = 0 To alsItemCD.Count - 1
            ' Each code goes through CInt, so the IN list holds only integer codes.
            strItemCD.Append(CInt(alsItemCD(j)))
            If j < alsItemCD.Count - 1 Then
                strItemCD.Append(",")
            End If
        Next
        dgvList.Rows.Clear()
        If alsItemCD.Count > 0 Then
            Dim dt As DataTable
            dt = Select_KomokuByItemCDS(strItemCD.ToString)
            ' Rows come back in the database's order for the IN query, which sets no ORDER BY.
            For i As Integer = 0 To dt.Rows.Count - 1
                dgvList.Rows.Add()
                dgvList.Rows(i).Cells(ColList.項目名).Value = Convert.ToString(dt.Rows(i)("項目名"))
                dgvList.Rows(i).Cells(ColList.TITLE).Value = Convert.ToString(dt.Rows(i)("TITLE"))
                dgvList.Rows(i).Cells(ColList.URL).Value = Convert.ToString(dt.Rows(i)("URL"))
                dgvList.Rows(i).Cells(ColList.ItemCD).Value = Convert.ToString(dt.Rows(i)("ItemCD"))
            Next
        End If
    End Sub
#End Region

#Region "コントロールイベント"
    Private Sub tool検索Text_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tool検索Text.KeyDown
        ' Enter runs the same search as tool検索Btn; a blank box is ignored.
        If e.KeyCode = Keys.Return Then
            If tool検索Text.Text.Trim <> "" Then
                SearchItemInfoByTag(tool検索Text.Text.Trim)
            End If
        End If

    End Sub

#Region "ツールバー"
    Private Sub mnu分類追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu分類追加.Click
        Add分類()
    End Sub
    Private Sub mnu分類編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu分類編集.Click
        Edit分類()
    End Sub
    Private Sub mnu分類削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu分類削除.Click
        Delete分類()
    End Sub
    Private Sub mnu項目追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu項目追加.Click
        Add項目()
    End Sub
    Private Sub mnu項目編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu項目編集.Click
        Edit項目()
    End Sub
    Private Sub mnu項目削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu項目削除.Click
        Delete項目()
    End Sub
    Private Sub mnu項目URL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu項目URL.Click
        ShowIE()
    End Sub
    Private Sub mnuツール再構築_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuツール再構築.Click
        再構築()
    End Sub
    Private Sub mnu出力IE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu出力IE.Click
        ExportIEBookMark()
    End Sub
    Private Sub mnuツール設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuツール設定.Click
        Show設定()
    End Sub
    Private Sub mnuヘルプ表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuヘルプ表示.Click
        Dim f As New frmText
        ' The help text is read from a file next to the executable each time the menu is used.
        f.g_Text = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BookMarkSeiri.help.txt"))
        f.ShowDialog()
    End Sub
    Private Sub mnuヘルプLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuヘルプLicense.Click

    End Sub
    Private Sub mnuヘルプVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuヘルプVersion.Click
        Dim f As New AboutBox
        f.ShowDialog()
    End Sub
    Private Sub tool分類追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool分類追加.Click
        Add分類()
    End Sub
    Private Sub tool分類編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool分類編集.Click
        Edit分類()
    End Sub
    Private Sub tool分類削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool分類削除.Click
        Delete分類()
    End Sub
    Private Sub tool項目追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool項目追加.Click
        Add項目()
    End Sub
    Private Sub tool項目編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool項目編集.Click
        Edit項目()
    End Sub
    Private Sub tool項目削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool項目削除.Click
        Delete項目()
    End Sub
    Private Sub tool検索Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool検索Btn.Click
        If tool検索Text.Text.Trim <> "" Then
            SearchItemInfoByTag(tool検索Text.Text.Trim)
        End If
    End Sub
    Private Sub toolツール再構築_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolツール再構築.Click
        再構築()
    End Sub
    Private Sub tool出力IE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool出力IE.Click
        ExportIEBookMark()
    End Sub
    Private Sub toolツール設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolツール設定.Click
        Show設定()
    End Sub
    Private Sub tool項目URL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tool項目URL.Click
        ShowIE()
    End Sub

#End Region
#Region "右クリックメニュー"
    Private Sub cm分類追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm分類追加.Click
        Add分類()
    End Sub
    Private Sub cm分類編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm分類編集.Click
        Edit分類()
    End Sub
    Private Sub cm分類削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm分類削除.Click
        Delete分類()
    End Sub
    Private Sub cm項目URL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm項目URL.Click
        ShowIE()
    End Sub
    Private Sub cm項目追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm項目追加.Click
        Add項目()
    End Sub
    Private Sub cm項目編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm項目編集.Click
        Edit項目()
    End Sub
    Private Sub cm項目削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm項目削除.Click
        Delete項目()
    End Sub

#End Region


#End Region

#Region "DB処理"

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal: O'Brien becomes
    ''' O''Brien. Nothing is returned as it is, and AppendFormat then writes it as an empty string.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then
            Return value
        End If
        Return value.Replace("'", "''")
    End Function

#Region "分類"
    ''' <summary>
    ''' Removes one category row only; DeleteDataRecursive handles the subtree.
    ''' </summary>
    Private Sub Delete_Bunrui(ByVal intBunruiCD As Integer)
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("DELETE FROM M_BUNRUI ")
            .AppendFormat(" WHERE BUNRUICD = {0} ", intBunruiCD)

        End With
        Execute_Query(strSQL.ToString, C_BKCONN)
    End Sub
#End Region

#Region "項目管理"
    ''' <summary>
    ''' Stores only the fields from the dialog. ItemCD comes from the database, and page data and
    ''' BUNRUICD are filled in later by the other Update_Komoku overloads.
    ''' </summary>
    Private Sub Insert_Komoku(ByVal str項目名 As String, ByVal strUrl As String, ByVal strコメント As String)
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("INSERT INTO T_KOMOKU (")
            .Append(" 項目名,URL,コメント")
            .Append(" ) VALUES ( ")
            .AppendFormat(" '{0}'", EscapeSql(str項目名))
            .AppendFormat(" ,'{0}'", EscapeSql(strUrl))
            .AppendFormat(" ,'{0}'", EscapeSql(strコメント))
            .Append(" )")
        End With

        Execute_Query(strSQL.ToString, C_BKCONN)
    End Sub
    ''' <summary>
    ''' The newest bookmark by ItemCD; Add項目 relies on new rows getting the highest code.
    ''' </summary>
    Private Function Select_KomokuMaxItemCD() As DataTable
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("SELECT TOP 1 * FROM T_KOMOKU ")
            .Append(" ORDER BY ItemCD DESC")

        End With
        Dim dt As DataTable = Select_Query(strSQL.ToString, C_BKCONN)
        Return dt
    End Function


    Private Sub Delete_KomokuByBunruiCD(ByVal intBunruiCD As Integer)
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("DELETE FROM T_KOMOKU ")
            .AppendFormat(" WHERE BUNRUICD = {0} ", intBunruiCD)

        End With
        Execute_Query(strSQL.ToString, C_BKCONN)
    End Sub
    Private Sub Delete_KomokuByItemCD(ByVal intItemCD As Integer)
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("DELETE FROM T_KOMOKU ")
            .AppendFormat(" WHERE ITEMCD = {0} ", intItemCD)

        End With
        Execute_Query(strSQL.ToString, C_BKCONN)
    End Sub

    ''' <summary>
    ''' Every bookmark in ascending ItemCD order. 再構築, USEAP and SearchItemInfoByTag all read the
    ''' whole table through this.
    ''' </summary>
    Private Function Select_Komoku() As DataTable
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("SELECT * FROM T_KOMOKU ")
            .Append(" ORDER BY ItemCD")

        End With
        Dim dt As DataTable = Select_Query(strSQL.ToString, C_BKCONN)
        Return dt
    End Function

    ''' <summary>
    ''' Bookmarks of one category in ItemCD order. Set_一覧 and the export use it; code 0 gives the
    ''' bookmarks filed under the root.
    ''' </summary>
    Private Function Select_KomokuByBunrui(ByVal intBunruiCD As Integer) As DataTable
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("SELECT * FROM T_KOMOKU ")
            .AppendFormat(" WHERE BUNRUICD = {0}", intBunruiCD)
            .Append(" ORDER BY ITEMCD")
        End With
        Dim dt As DataTable = Select_Query(strSQL.ToString, C_BKCONN)
        Return dt
    End Function
    Private Function Select_KomokuByItemCD(ByVal intItemCD As Integer) As DataTable
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("SELECT * FROM T_KOMOKU ")
            .AppendFormat(" Where ItemCD = {0} ", intItemCD)
            .Append(" ORDER BY ItemCD")
        End With
        Dim dt As DataTable = Select_Query(strSQL.ToString, C_BKCONN)
        Return dt
    End Function
    ''' <summary>
    ''' strItemCDS is a comma-separated list such as "3,8,15", placed as-is inside IN (...).
    ''' </summary>
    Private Function Select_KomokuByItemCDS(ByVal strItemCDS As String) As DataTable
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("SELECT * FROM T_KOMOKU ")
            .AppendFormat(" Where ItemCD IN ({0}) ", strItemCDS)
        End With
        Dim dt As DataTable = Select_Query(strSQL.ToString, C_BKCONN)
        Return dt
    End Function

    ''' <summary>
    ''' Returns the earliest 登録日 only when it is exactly 8 characters long, and otherwise an empty
    ''' string. NULL from an empty table converts to an empty string, so it also gives "".
    ''' </summary>
    Private Function Select_KomokuMinDate() As String
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("SELECT MIN(登録日) FROM T_KOMOKU ")
        End With
        Dim dt As DataTable = Select_Query(strSQL.ToString, C_BKCONN)

        If dt.Rows.Count = 1 Then
            Dim strdate As String = Convert.ToString(dt.Rows(0).Item(0))
            If strdate.Length = 8 Then
                Return Convert.ToString(dt.Rows(0).Item(0)).Substring(0, 8)
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Writes the page data fetched by GetData together with URL and comment, and stamps 登録日. Any
    ''' exception is shown in a message box and not passed on, so callers go on as if it had
    ''' succeeded.
    ''' </summary>
    Private Sub Update_Komoku(ByVal intItemCD As Integer, ByVal strUrl As String, ByVal strコメント As String, ByVal clsData As GetData)
        Try

            Dim strSQL As New System.Text.StringBuilder
            With strSQL
                .Append("UPDATE T_KOMOKU ")
                .AppendFormat(" SET TITLE ='{0}'", EscapeSql(clsData.Title))
                .AppendFormat(" , URL = '{0}'", EscapeSql(strUrl))
                .AppendFormat(" , DESCRIPTION ='{0}'", EscapeSql(clsData.Description))
                .AppendFormat(" , KEYWORD = '{0}'", EscapeSql(clsData.KeyWords))
                .AppendFormat(" , ドメイン= '{0}'", EscapeSql(clsData.Domain))
                .AppendFormat(" , AUTHOR = '{0}'", EscapeSql(clsData.Author))
                .AppendFormat(" , GENERATOR = '{0}'", EscapeSql(clsData.Generator))
                .AppendFormat(" , コメント = '{0}'", EscapeSql(strコメント))
                ' BODY and LINKS swap ' for ~ rather than doubling it; Set_明細 turns ~ back into '
                ' for display.
                .AppendFormat(" , BODY= '{0}'", clsData.Body.Replace("'", "~"))
                Dim strPut As String = String.Empty
                ' Links are joined one per line, each followed by a newline. With no links, LINKS
                ' is left out of the statement and keeps its earlier value.
                For k As Integer = 0 To clsData.Links.Count - 1
                    strPut = strPut & clsData.Links(k).ToString & ControlChars.NewLine
                Next
                If strPut <> "" Then
                    .AppendFormat(" , LINKS = '{0}'", strPut.Replace("'", "~"))
                End If

                .AppendFormat(" , 登録日= '{0}'", Now.ToString("yyyyMMddHHmmss"))
                .AppendFormat(" WHERE ItemCD = {0} ", intItemCD)

            End With

            Execute_Query(strSQL.ToString, C_BKCONN)
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Update_Komoku")
        End Try

    End Sub

    ''' <summary>
    ''' Saves the user-editable fields. 重要度 arrives as the text of its number, 0 to 3, as Edit項目
    ''' passes it.
    ''' </summary>
    Private Sub Update_Komoku(ByVal intItemCD As Integer, ByVal str項目名 As String, ByVal str重要度 As String, ByVal strUrl As String, ByVal strコメント As String)
        Dim strSQL As New System.Text.StringBuilder
        With strSQL
            .Append("UPDATE T_KOMOKU ")
            .AppendFormat(" SET 項目名 = '{0}'", EscapeSql(str項目名))
            .AppendFormat(" , 重要度= '{0}'", EscapeSql(str重要度))
            .AppendFormat(" , URL = '{0}'", EscapeSql(strUrl))
            .AppendFormat(" , コメント = '{0}'", EscapeSql(strコメント))
            .AppendFormat(" WHERE ItemCD = {0} ", intItemCD)

        End With

        Execute_Query(strSQL.ToString, C_BKCONN)
    End Sub

    ''' <summary>
    ''' Files one bookmark under a category. It is called after tag matching and after a drop onto
    ''' the tree.
    ''' </summary>
    Private Sub Update_Komoku(ByVal intItemCD As Integer, ByVal intParentCD As Integer)
        Dim strSQL As New System.Text.StringBuilder

        With strSQL
            .Append("UPDATE T_KOMOKU ")
            .AppendFormat(" SET BUNRUICD = '{0}'", intParentCD)
            .AppendFormat(" WHERE ItemCD = {0} ", intItemCD)

        End With
        Execute_Query(strSQL.ToString, C_BKCONN)
    End Sub

#End Region

#End Region

End Class
