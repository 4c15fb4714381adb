<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemDetail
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl項目名 = New System.Windows.Forms.Label()
        Me.txt項目名 = New System.Windows.Forms.TextBox()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.lblコメント = New System.Windows.Forms.Label()
        Me.txtコメント = New System.Windows.Forms.TextBox()
        Me.lbl重要度 = New System.Windows.Forms.Label()
        Me.cmb重要度 = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl項目名
        '
        Me.lbl項目名.Location = New System.Drawing.Point(12, 15)
        Me.lbl項目名.Name = "lbl項目名"
        Me.lbl項目名.Size = New System.Drawing.Size(70, 20)
        Me.lbl項目名.Text = "項目名"
        '
        'txt項目名
        '
        Me.txt項目名.Location = New System.Drawing.Point(90, 12)
        Me.txt項目名.Name = "txt項目名"
        Me.txt項目名.Size = New System.Drawing.Size(380, 20)
        Me.txt項目名.TabIndex = 0
        '
        'lblURL
        '
        Me.lblURL.Location = New System.Drawing.Point(12, 45)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(70, 20)
        Me.lblURL.Text = "URL"
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(90, 42)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(380, 20)
        Me.txtURL.TabIndex = 1
        '
        'lblコメント
        '
        Me.lblコメント.Location = New System.Drawing.Point(12, 75)
        Me.lblコメント.Name = "lblコメント"
        Me.lblコメント.Size = New System.Drawing.Size(70, 20)
        Me.lblコメント.Text = "コメント"
        '
        'txtコメント
        '
        Me.txtコメント.Location = New System.Drawing.Point(90, 72)
        Me.txtコメント.Multiline = True
        Me.txtコメント.Name = "txtコメント"
        Me.txtコメント.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtコメント.Size = New System.Drawing.Size(380, 80)
        Me.txtコメント.TabIndex = 2
        '
        'lbl重要度
        '
        Me.lbl重要度.Location = New System.Drawing.Point(12, 165)
        Me.lbl重要度.Name = "lbl重要度"
        Me.lbl重要度.Size = New System.Drawing.Size(70, 20)
        Me.lbl重要度.Text = "重要度"
        '
        'cmb重要度
        '
        Me.cmb重要度.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb重要度.Items.AddRange(New Object() {"", "低", "中", "高"})
        Me.cmb重要度.Location = New System.Drawing.Point(90, 162)
        Me.cmb重要度.Name = "cmb重要度"
        Me.cmb重要度.Size = New System.Drawing.Size(80, 21)
        Me.cmb重要度.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(314, 195)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(395, 195)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "キャンセル"
        '
        'frmItemDetail
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(484, 232)
        Me.Controls.Add(Me.lbl項目名)
        Me.Controls.Add(Me.txt項目名)
        Me.Controls.Add(Me.lblURL)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.lblコメント)
        Me.Controls.Add(Me.txtコメント)
        Me.Controls.Add(Me.lbl重要度)
        Me.Controls.Add(Me.cmb重要度)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItemDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl項目名 As System.Windows.Forms.Label
    Friend WithEvents txt項目名 As System.Windows.Forms.TextBox
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents lblコメント As System.Windows.Forms.Label
    Friend WithEvents txtコメント As System.Windows.Forms.TextBox
    Friend WithEvents lbl重要度 As System.Windows.Forms.Label
    Friend WithEvents cmb重要度 As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
