''' <summary>
''' Adds or edits one bookmark. 重要度 is 0 (none), 1 低, 2 中 or 3 高, the index in cmb重要度.
''' </summary>
Public Class frmItemDetail
    Public g_WindowTitle As String
    Public g_項目名 As String
    Public g_URL As String
    Public g_コメント As String
    Public g_重要度 As Integer

    Private Sub frmItemDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = g_WindowTitle
        txt項目名.Text = g_項目名
        txtURL.Text = g_URL
        txtコメント.Text = g_コメント
        cmb重要度.SelectedIndex = g_重要度
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        g_項目名 = txt項目名.Text
        g_URL = txtURL.Text
        g_コメント = txtコメント.Text
        g_重要度 = cmb重要度.SelectedIndex
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
