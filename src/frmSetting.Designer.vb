<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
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
        Me.lblROOTNAME = New System.Windows.Forms.Label()
        Me.txtROOTNAME = New System.Windows.Forms.TextBox()
        Me.lblROOTDIR = New System.Windows.Forms.Label()
        Me.txtROOTDIR = New System.Windows.Forms.TextBox()
        Me.lbl入力欄幅 = New System.Windows.Forms.Label()
        Me.txt入力欄幅 = New System.Windows.Forms.TextBox()
        Me.lbl注意 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblROOTNAME
        '
        Me.lblROOTNAME.Location = New System.Drawing.Point(12, 15)
        Me.lblROOTNAME.Name = "lblROOTNAME"
        Me.lblROOTNAME.Size = New System.Drawing.Size(120, 20)
        Me.lblROOTNAME.Text = "ルート分類名"
        '
        'txtROOTNAME
        '
        Me.txtROOTNAME.Location = New System.Drawing.Point(140, 12)
        Me.txtROOTNAME.Name = "txtROOTNAME"
        Me.txtROOTNAME.Size = New System.Drawing.Size(280, 20)
        Me.txtROOTNAME.TabIndex = 0
        '
        'lblROOTDIR
        '
        Me.lblROOTDIR.Location = New System.Drawing.Point(12, 45)
        Me.lblROOTDIR.Name = "lblROOTDIR"
        Me.lblROOTDIR.Size = New System.Drawing.Size(120, 20)
        Me.lblROOTDIR.Text = "IEブックマーク出力先"
        '
        'txtROOTDIR
        '
        Me.txtROOTDIR.Location = New System.Drawing.Point(140, 42)
        Me.txtROOTDIR.Name = "txtROOTDIR"
        Me.txtROOTDIR.Size = New System.Drawing.Size(280, 20)
        Me.txtROOTDIR.TabIndex = 1
        '
        'lbl入力欄幅
        '
        Me.lbl入力欄幅.Location = New System.Drawing.Point(12, 75)
        Me.lbl入力欄幅.Name = "lbl入力欄幅"
        Me.lbl入力欄幅.Size = New System.Drawing.Size(120, 20)
        Me.lbl入力欄幅.Text = "検索入力欄の幅"
        '
        'txt入力欄幅
        '
        Me.txt入力欄幅.Location = New System.Drawing.Point(140, 72)
        Me.txt入力欄幅.Name = "txt入力欄幅"
        Me.txt入力欄幅.Size = New System.Drawing.Size(80, 20)
        Me.txt入力欄幅.TabIndex = 2
        '
        'lbl注意
        '
        Me.lbl注意.Location = New System.Drawing.Point(12, 105)
        Me.lbl注意.Name = "lbl注意"
        Me.lbl注意.Size = New System.Drawing.Size(408, 20)
        Me.lbl注意.Text = "※設定は次回起動時から有効になります"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(264, 135)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(345, 135)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "キャンセル"
        '
        'frmSetting
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(434, 172)
        Me.Controls.Add(Me.lblROOTNAME)
        Me.Controls.Add(Me.txtROOTNAME)
        Me.Controls.Add(Me.lblROOTDIR)
        Me.Controls.Add(Me.txtROOTDIR)
        Me.Controls.Add(Me.lbl入力欄幅)
        Me.Controls.Add(Me.txt入力欄幅)
        Me.Controls.Add(Me.lbl注意)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblROOTNAME As System.Windows.Forms.Label
    Friend WithEvents txtROOTNAME As System.Windows.Forms.TextBox
    Friend WithEvents lblROOTDIR As System.Windows.Forms.Label
    Friend WithEvents txtROOTDIR As System.Windows.Forms.TextBox
    Friend WithEvents lbl入力欄幅 As System.Windows.Forms.Label
    Friend WithEvents txt入力欄幅 As System.Windows.Forms.TextBox
    Friend WithEvents lbl注意 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
