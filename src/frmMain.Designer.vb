<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mnuBar = New System.Windows.Forms.MenuStrip()
        Me.mnu分類 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu分類追加 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu分類編集 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu分類削除 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu項目 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu項目追加 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu項目編集 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu項目削除 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu項目区切1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu項目URL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu出力 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu出力IE = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuヘルプ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuヘルプ表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuヘルプLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuヘルプVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuツール = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuツール設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuツール再構築 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBar = New System.Windows.Forms.ToolStrip()
        Me.tool分類追加 = New System.Windows.Forms.ToolStripButton()
        Me.tool分類編集 = New System.Windows.Forms.ToolStripButton()
        Me.tool分類削除 = New System.Windows.Forms.ToolStripButton()
        Me.tool分類区切1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tool項目追加 = New System.Windows.Forms.ToolStripButton()
        Me.tool項目編集 = New System.Windows.Forms.ToolStripButton()
        Me.tool項目削除 = New System.Windows.Forms.ToolStripButton()
        Me.tool項目区切1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tool出力IE = New System.Windows.Forms.ToolStripButton()
        Me.tool項目区切2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolツール再構築 = New System.Windows.Forms.ToolStripButton()
        Me.toolツール設定 = New System.Windows.Forms.ToolStripButton()
        Me.tool出力区切1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tool検索lbl = New System.Windows.Forms.ToolStripLabel()
        Me.tool検索Text = New System.Windows.Forms.ToolStripTextBox()
        Me.tool検索Btn = New System.Windows.Forms.ToolStripButton()
        Me.tool検索区切1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tool項目URL = New System.Windows.Forms.ToolStripButton()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.cm項目 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cm項目追加 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cm項目編集 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cm項目削除 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cm項目区切1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cm項目URL = New System.Windows.Forms.ToolStripMenuItem()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.tvBunrui = New System.Windows.Forms.TreeView()
        Me.cm分類 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cm分類追加 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cm分類編集 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cm分類削除 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.statusProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.statusText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.dgvDetail = New System.Windows.Forms.DataGridView()
        Me.mnuBar.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cm項目.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.cm分類.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuBar
        '
        Me.mnuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu分類, Me.mnu項目, Me.mnu出力, Me.mnuツール, Me.mnuヘルプ})
        Me.mnuBar.Location = New System.Drawing.Point(0, 0)
        Me.mnuBar.Name = "mnuBar"
        Me.mnuBar.Size = New System.Drawing.Size(758, 24)
        Me.mnuBar.TabIndex = 0
        Me.mnuBar.Text = "MenuStrip1"
        '
        'mnu分類
        '
        Me.mnu分類.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu分類追加, Me.mnu分類編集, Me.mnu分類削除})
        Me.mnu分類.Name = "mnu分類"
        Me.mnu分類.Size = New System.Drawing.Size(57, 20)
        Me.mnu分類.Text = "分類(&B)"
        '
        'mnu分類追加
        '
        Me.mnu分類追加.Image = My.Resources.Resources.treeviewadd
        Me.mnu分類追加.Name = "mnu分類追加"
        Me.mnu分類追加.Size = New System.Drawing.Size(152, 22)
        Me.mnu分類追加.Text = "追加(&A)"
        '
        'mnu分類編集
        '
        Me.mnu分類編集.Image = My.Resources.Resources.treeviewedit
        Me.mnu分類編集.Name = "mnu分類編集"
        Me.mnu分類編集.Size = New System.Drawing.Size(152, 22)
        Me.mnu分類編集.Text = "編集(&E)"
        '
        'mnu分類削除
        '
        Me.mnu分類削除.Image = My.Resources.Resources.treeviewdelete
        Me.mnu分類削除.Name = "mnu分類削除"
        Me.mnu分類削除.Size = New System.Drawing.Size(152, 22)
        Me.mnu分類削除.Text = "削除(&D)"
        '
        'mnu項目
        '
        Me.mnu項目.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu項目追加, Me.mnu項目編集, Me.mnu項目削除, Me.mnu項目区切1, Me.mnu項目URL})
        Me.mnu項目.Name = "mnu項目"
        Me.mnu項目.Size = New System.Drawing.Size(57, 20)
        Me.mnu項目.Text = "項目(&K)"
        '
        'mnu項目追加
        '
        Me.mnu項目追加.Image = My.Resources.Resources.databaseadd
        Me.mnu項目追加.Name = "mnu項目追加"
        Me.mnu項目追加.Size = New System.Drawing.Size(152, 22)
        Me.mnu項目追加.Text = "追加(&A)"
        '
        'mnu項目編集
        '
        Me.mnu項目編集.Image = My.Resources.Resources.databaseedit
        Me.mnu項目編集.Name = "mnu項目編集"
        Me.mnu項目編集.Size = New System.Drawing.Size(152, 22)
        Me.mnu項目編集.Text = "編集(&E)"
        '
        'mnu項目削除
        '
        Me.mnu項目削除.Image = My.Resources.Resources.databaseremove
        Me.mnu項目削除.Name = "mnu項目削除"
        Me.mnu項目削除.Size = New System.Drawing.Size(152, 22)
        Me.mnu項目削除.Text = "削除(&D)"
        '
        'mnu項目区切1
        '
        Me.mnu項目区切1.Name = "mnu項目区切1"
        Me.mnu項目区切1.Size = New System.Drawing.Size(149, 6)
        '
        'mnu項目URL
        '
        Me.mnu項目URL.Image = My.Resources.Resources.window
        Me.mnu項目URL.Name = "mnu項目URL"
        Me.mnu項目URL.Size = New System.Drawing.Size(152, 22)
        Me.mnu項目URL.Text = "URLを開く"
        '
        'mnu出力
        '
        Me.mnu出力.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu出力IE})
        Me.mnu出力.Name = "mnu出力"
        Me.mnu出力.Size = New System.Drawing.Size(57, 20)
        Me.mnu出力.Text = "出力(&E)"
        '
        'mnu出力IE
        '
        Me.mnu出力IE.Image = My.Resources.Resources.favs
        Me.mnu出力IE.Name = "mnu出力IE"
        Me.mnu出力IE.Size = New System.Drawing.Size(171, 22)
        Me.mnu出力IE.Text = "IEブックマーク出力(&I)"
        '
        'mnuヘルプ
        '
        Me.mnuヘルプ.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuヘルプ表示, Me.mnuヘルプLicense, Me.ToolStripSeparator1, Me.mnuヘルプVersion})
        Me.mnuヘルプ.Name = "mnuヘルプ"
        Me.mnuヘルプ.Size = New System.Drawing.Size(63, 20)
        Me.mnuヘルプ.Text = "ヘルプ(&H)"
        '
        'mnuヘルプ表示
        '
        Me.mnuヘルプ表示.Image = My.Resources.Resources.help
        Me.mnuヘルプ表示.Name = "mnuヘルプ表示"
        Me.mnuヘルプ表示.Size = New System.Drawing.Size(156, 22)
        Me.mnuヘルプ表示.Text = "ヘルプの表示(&V)"
        '
        'mnuヘルプLicense
        '
        Me.mnuヘルプLicense.Image = My.Resources.Resources.idcard
        Me.mnuヘルプLicense.Name = "mnuヘルプLicense"
        Me.mnuヘルプLicense.Size = New System.Drawing.Size(156, 22)
        Me.mnuヘルプLicense.Text = "ライセンス登録(&L)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(153, 6)
        '
        'mnuヘルプVersion
        '
        Me.mnuヘルプVersion.Image = My.Resources.Resources.information
        Me.mnuヘルプVersion.Name = "mnuヘルプVersion"
        Me.mnuヘルプVersion.Size = New System.Drawing.Size(156, 22)
        Me.mnuヘルプVersion.Text = "製品情報(&S)"
        '
        'mnuツール
        '
        Me.mnuツール.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuツール設定, Me.mnuツール再構築})
        Me.mnuツール.Name = "mnuツール"
        Me.mnuツール.Size = New System.Drawing.Size(62, 20)
        Me.mnuツール.Text = "ツール(&T)"
        '
        'mnuツール設定
        '
        Me.mnuツール設定.Image = My.Resources.Resources.hammer
        Me.mnuツール設定.Name = "mnuツール設定"
        Me.mnuツール設定.Size = New System.Drawing.Size(152, 22)
        Me.mnuツール設定.Text = "設定(&S)"
        '
        'mnuツール再構築
        '
        Me.mnuツール再構築.Image = My.Resources.Resources.download_and_open
        Me.mnuツール再構築.Name = "mnuツール再構築"
        Me.mnuツール再構築.Size = New System.Drawing.Size(152, 22)
        Me.mnuツール再構築.Text = "再構築"
        '
        'ToolBar
        '
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tool分類追加, Me.tool分類編集, Me.tool分類削除, Me.tool分類区切1, Me.tool項目追加, Me.tool項目編集, Me.tool項目削除, Me.tool項目区切1, Me.tool出力IE, Me.tool項目区切2, Me.toolツール再構築, Me.toolツール設定, Me.tool出力区切1, Me.tool検索lbl, Me.tool検索Text, Me.tool検索Btn, Me.tool検索区切1, Me.tool項目URL})
        Me.ToolBar.Location = New System.Drawing.Point(0, 24)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Size = New System.Drawing.Size(758, 25)
        Me.ToolBar.TabIndex = 1
        Me.ToolBar.Text = "ToolStrip1"
        '
        'tool分類追加
        '
        Me.tool分類追加.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tool分類追加.Image = My.Resources.Resources.treeviewadd
        Me.tool分類追加.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool分類追加.Name = "tool分類追加"
        Me.tool分類追加.Size = New System.Drawing.Size(23, 22)
        Me.tool分類追加.Text = "ToolStripButton1"
        '
        'tool分類編集
        '
        Me.tool分類編集.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tool分類編集.Image = My.Resources.Resources.treeviewedit
        Me.tool分類編集.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool分類編集.Name = "tool分類編集"
        Me.tool分類編集.Size = New System.Drawing.Size(23, 22)
        Me.tool分類編集.Text = "ToolStripButton1"
        '
        'tool分類削除
        '
        Me.tool分類削除.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tool分類削除.Image = My.Resources.Resources.treeviewdelete
        Me.tool分類削除.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool分類削除.Name = "tool分類削除"
        Me.tool分類削除.Size = New System.Drawing.Size(23, 22)
        Me.tool分類削除.Text = "ToolStripButton1"
        '
        'tool分類区切1
        '
        Me.tool分類区切1.Name = "tool分類区切1"
        Me.tool分類区切1.Size = New System.Drawing.Size(6, 25)
        '
        'tool項目追加
        '
        Me.tool項目追加.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tool項目追加.Image = My.Resources.Resources.databaseadd
        Me.tool項目追加.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool項目追加.Name = "tool項目追加"
        Me.tool項目追加.Size = New System.Drawing.Size(23, 22)
        Me.tool項目追加.Text = "ToolStripButton1"
        '
        'tool項目編集
        '
        Me.tool項目編集.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tool項目編集.Image = My.Resources.Resources.databaseedit
        Me.tool項目編集.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool項目編集.Name = "tool項目編集"
        Me.tool項目編集.Size = New System.Drawing.Size(23, 22)
        Me.tool項目編集.Text = "ToolStripButton1"
        '
        'tool項目削除
        '
        Me.tool項目削除.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tool項目削除.Image = My.Resources.Resources.databaseremove
        Me.tool項目削除.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool項目削除.Name = "tool項目削除"
        Me.tool項目削除.Size = New System.Drawing.Size(23, 22)
        Me.tool項目削除.Text = "ToolStripButton1"
        '
        'tool項目区切1
        '
        Me.tool項目区切1.Name = "tool項目区切1"
        Me.tool項目区切1.Size = New System.Drawing.Size(6, 25)
        '
        'tool出力IE
        '
        Me.tool出力IE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tool出力IE.Image = My.Resources.Resources.favs
        Me.tool出力IE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool出力IE.Name = "tool出力IE"
        Me.tool出力IE.Size = New System.Drawing.Size(23, 22)
        Me.tool出力IE.Text = "ToolStripButton1"
        '
        'tool項目区切2
        '
        Me.tool項目区切2.Name = "tool項目区切2"
        Me.tool項目区切2.Size = New System.Drawing.Size(6, 25)
        '
        'toolツール再構築
        '
        Me.toolツール再構築.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolツール再構築.Image = My.Resources.Resources.download_and_open
        Me.toolツール再構築.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolツール再構築.Name = "toolツール再構築"
        Me.toolツール再構築.Size = New System.Drawing.Size(23, 22)
        Me.toolツール再構築.Text = "ToolStripButton1"
        '
        'toolツール設定
        '
        Me.toolツール設定.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolツール設定.Image = My.Resources.Resources.hammer
        Me.toolツール設定.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolツール設定.Name = "toolツール設定"
        Me.toolツール設定.Size = New System.Drawing.Size(23, 22)
        Me.toolツール設定.Text = "ToolStripButton1"
        '
        'tool出力区切1
        '
        Me.tool出力区切1.Name = "tool出力区切1"
        Me.tool出力区切1.Size = New System.Drawing.Size(6, 25)
        '
        'tool検索lbl
        '
        Me.tool検索lbl.Name = "tool検索lbl"
        Me.tool検索lbl.Size = New System.Drawing.Size(31, 22)
        Me.tool検索lbl.Text = "検索"
        '
        'tool検索Text
        '
        Me.tool検索Text.AutoSize = False
        Me.tool検索Text.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tool検索Text.Name = "tool検索Text"
        Me.tool検索Text.Size = New System.Drawing.Size(200, 25)
        Me.tool検索Text.ToolTipText = "※複数キーワードはスペースで区切って下さい"
        '
        'tool検索Btn
        '
        Me.tool検索Btn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tool検索Btn.Image = My.Resources.Resources.search
        Me.tool検索Btn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool検索Btn.Name = "tool検索Btn"
        Me.tool検索Btn.Size = New System.Drawing.Size(23, 22)
        Me.tool検索Btn.Text = "ToolStripButton1"
        '
        'tool検索区切1
        '
        Me.tool検索区切1.Name = "tool検索区切1"
        Me.tool検索区切1.Size = New System.Drawing.Size(6, 25)
        '
        'tool項目URL
        '
        Me.tool項目URL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tool項目URL.Image = My.Resources.Resources.window
        Me.tool項目URL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tool項目URL.Name = "tool項目URL"
        Me.tool項目URL.Size = New System.Drawing.Size(23, 22)
        Me.tool項目URL.Text = "ToolStripButton1"
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.dgvList)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(210, 49)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(548, 144)
        Me.PanelTop.TabIndex = 24
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToOrderColumns = True
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvList.ContextMenuStrip = Me.cm項目
        Me.dgvList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvList.Location = New System.Drawing.Point(0, 0)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(548, 144)
        Me.dgvList.TabIndex = 9
        '
        'cm項目
        '
        Me.cm項目.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cm項目追加, Me.cm項目編集, Me.cm項目削除, Me.cm項目区切1, Me.cm項目URL})
        Me.cm項目.Name = "cm項目"
        Me.cm項目.Size = New System.Drawing.Size(121, 98)
        '
        'cm項目追加
        '
        Me.cm項目追加.Image = My.Resources.Resources.databaseadd
        Me.cm項目追加.Name = "cm項目追加"
        Me.cm項目追加.Size = New System.Drawing.Size(120, 22)
        Me.cm項目追加.Text = "追加"
        '
        'cm項目編集
        '
        Me.cm項目編集.Image = My.Resources.Resources.databaseedit
        Me.cm項目編集.Name = "cm項目編集"
        Me.cm項目編集.Size = New System.Drawing.Size(120, 22)
        Me.cm項目編集.Text = "編集"
        '
        'cm項目削除
        '
        Me.cm項目削除.Image = My.Resources.Resources.databaseremove
        Me.cm項目削除.Name = "cm項目削除"
        Me.cm項目削除.Size = New System.Drawing.Size(120, 22)
        Me.cm項目削除.Text = "削除"
        '
        'cm項目区切1
        '
        Me.cm項目区切1.Name = "cm項目区切1"
        Me.cm項目区切1.Size = New System.Drawing.Size(117, 6)
        '
        'cm項目URL
        '
        Me.cm項目URL.Image = My.Resources.Resources.internet
        Me.cm項目URL.Name = "cm項目URL"
        Me.cm項目URL.Size = New System.Drawing.Size(120, 22)
        Me.cm項目URL.Text = "URLを開く"
        Me.cm項目URL.Visible = False
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(200, 49)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(10, 408)
        Me.Splitter1.TabIndex = 23
        Me.Splitter1.TabStop = False
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.tvBunrui)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 49)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(200, 408)
        Me.PanelLeft.TabIndex = 22
        '
        'tvBunrui
        '
        Me.tvBunrui.AllowDrop = True
        Me.tvBunrui.ContextMenuStrip = Me.cm分類
        Me.tvBunrui.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvBunrui.Location = New System.Drawing.Point(0, 0)
        Me.tvBunrui.Name = "tvBunrui"
        Me.tvBunrui.Size = New System.Drawing.Size(200, 408)
        Me.tvBunrui.TabIndex = 12
        '
        'cm分類
        '
        Me.cm分類.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cm分類追加, Me.cm分類編集, Me.cm分類削除})
        Me.cm分類.Name = "cm分類"
        Me.cm分類.Size = New System.Drawing.Size(99, 70)
        '
        'cm分類追加
        '
        Me.cm分類追加.Image = My.Resources.Resources.treeviewadd
        Me.cm分類追加.Name = "cm分類追加"
        Me.cm分類追加.Size = New System.Drawing.Size(98, 22)
        Me.cm分類追加.Text = "追加"
        '
        'cm分類編集
        '
        Me.cm分類編集.Image = My.Resources.Resources.treeviewedit
        Me.cm分類編集.Name = "cm分類編集"
        Me.cm分類編集.Size = New System.Drawing.Size(98, 22)
        Me.cm分類編集.Text = "編集"
        '
        'cm分類削除
        '
        Me.cm分類削除.Image = My.Resources.Resources.treeviewdelete
        Me.cm分類削除.Name = "cm分類削除"
        Me.cm分類削除.Size = New System.Drawing.Size(98, 22)
        Me.cm分類削除.Text = "削除"
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusProgress, Me.statusText})
        Me.StatusBar.Location = New System.Drawing.Point(0, 457)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(758, 22)
        Me.StatusBar.TabIndex = 28
        '
        'statusProgress
        '
        Me.statusProgress.Name = "statusProgress"
        Me.statusProgress.Size = New System.Drawing.Size(100, 16)
        '
        'statusText
        '
        Me.statusText.Name = "statusText"
        Me.statusText.Size = New System.Drawing.Size(0, 17)
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(210, 193)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(548, 10)
        Me.Splitter2.TabIndex = 30
        Me.Splitter2.TabStop = False
        '
        'dgvDetail
        '
        Me.dgvDetail.AllowUserToAddRows = False
        Me.dgvDetail.AllowUserToDeleteRows = False
        Me.dgvDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetail.Location = New System.Drawing.Point(210, 203)
        Me.dgvDetail.Name = "dgvDetail"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvDetail.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDetail.RowHeadersWidth = 100
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDetail.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDetail.Size = New System.Drawing.Size(548, 254)
        Me.dgvDetail.TabIndex = 31
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 479)
        Me.Controls.Add(Me.dgvDetail)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.PanelTop)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.mnuBar)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmMain"
        Me.Text = "ブックーマークの整理屋さん"
        Me.mnuBar.ResumeLayout(False)
        Me.mnuBar.PerformLayout()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.PanelTop.ResumeLayout(False)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cm項目.ResumeLayout(False)
        Me.PanelLeft.ResumeLayout(False)
        Me.cm分類.ResumeLayout(False)
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuBar As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents tvBunrui As System.Windows.Forms.TreeView
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents mnu分類 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu分類追加 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu分類編集 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu分類削除 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu項目 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu項目追加 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu項目編集 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu項目削除 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu出力 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu出力IE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuツール As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuツール設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuヘルプ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuヘルプ表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuヘルプLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuヘルプVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tool分類追加 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool分類編集 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool分類削除 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool分類区切1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tool項目追加 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool項目編集 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool項目削除 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool項目区切1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolツール再構築 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool項目区切2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tool出力IE As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool出力区切1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tool検索lbl As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tool検索Text As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tool検索区切1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolツール設定 As System.Windows.Forms.ToolStripButton
    Friend WithEvents statusProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents mnuツール再構築 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents statusText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvDetail As System.Windows.Forms.DataGridView
    Friend WithEvents cm分類 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cm分類追加 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cm分類編集 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cm分類削除 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cm項目 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cm項目追加 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cm項目編集 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cm項目削除 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu項目区切1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu項目URL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cm項目区切1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cm項目URL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tool項目URL As System.Windows.Forms.ToolStripButton
    Friend WithEvents tool検索Btn As System.Windows.Forms.ToolStripButton

End Class
