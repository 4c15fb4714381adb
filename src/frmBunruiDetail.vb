''' <summary>
''' Edits one category: its name, its comma-separated TAG list and its display order.
''' </summary>
Public Class frmBunruiDetail
    Public g_項目名 As String
    Public g_TAG As String
    Public g_表示順 As Integer

    Private Sub frmBunruiDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txt項目名.Text = g_項目名
        txtTAG.Text = g_TAG
        txt表示順.Text = g_表示順.ToString
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        g_項目名 = txt項目名.Text
        g_TAG = txtTAG.Text
        g_表示順 = CInt(Val(txt表示順.Text))
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
