<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBunruiDetail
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
        Me.lblTAG = New System.Windows.Forms.Label()
        Me.txtTAG = New System.Windows.Forms.TextBox()
        Me.lbl表示順 = New System.Windows.Forms.Label()
        Me.txt表示順 = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl項目名
        '
        Me.lbl項目名.Location = New System.Drawing.Point(12, 15)
        Me.lbl項目名.Name = "lbl項目名"
        Me.lbl項目名.Size = New System.Drawing.Size(70, 20)
        Me.lbl項目名.Text = "分類名"
        '
        'txt項目名
        '
        Me.txt項目名.Location = New System.Drawing.Point(90, 12)
        Me.txt項目名.Name = "txt項目名"
        Me.txt項目名.Size = New System.Drawing.Size(280, 20)
        Me.txt項目名.TabIndex = 0
        '
        'lblTAG
        '
        Me.lblTAG.Location = New System.Drawing.Point(12, 45)
        Me.lblTAG.Name = "lblTAG"
        Me.lblTAG.Size = New System.Drawing.Size(70, 20)
        Me.lblTAG.Text = "TAG"
        '
        'txtTAG
        '
        Me.txtTAG.Location = New System.Drawing.Point(90, 42)
        Me.txtTAG.Name = "txtTAG"
        Me.txtTAG.Size = New System.Drawing.Size(280, 20)
        Me.txtTAG.TabIndex = 1
        '
        'lbl表示順
        '
        Me.lbl表示順.Location = New System.Drawing.Point(12, 75)
        Me.lbl表示順.Name = "lbl表示順"
        Me.lbl表示順.Size = New System.Drawing.Size(70, 20)
        Me.lbl表示順.Text = "表示順"
        '
        'txt表示順
        '
        Me.txt表示順.Location = New System.Drawing.Point(90, 72)
        Me.txt表示順.Name = "txt表示順"
        Me.txt表示順.Size = New System.Drawing.Size(80, 20)
        Me.txt表示順.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(214, 105)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(295, 105)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "キャンセル"
        '
        'frmBunruiDetail
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 142)
        Me.Controls.Add(Me.lbl項目名)
        Me.Controls.Add(Me.txt項目名)
        Me.Controls.Add(Me.lblTAG)
        Me.Controls.Add(Me.txtTAG)
        Me.Controls.Add(Me.lbl表示順)
        Me.Controls.Add(Me.txt表示順)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBunruiDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "分類"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl項目名 As System.Windows.Forms.Label
    Friend WithEvents txt項目名 As System.Windows.Forms.TextBox
    Friend WithEvents lblTAG As System.Windows.Forms.Label
    Friend WithEvents txtTAG As System.Windows.Forms.TextBox
    Friend WithEvents lbl表示順 As System.Windows.Forms.Label
    Friend WithEvents txt表示順 As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
